''' <summary>
''' Lets the user nudge one point of the current item's path with four arrow buttons and step
''' through its points with a find button, marking the chosen point on screen with a 16-pixel
''' reversible frame. findpoint picks the point and draws the frame; each arrow click goes through
''' adjustpath, which moves that point in image coordinates, rebuilds the path and shifts the frame
''' in screen pixels. selectedpathpoint, ptr and controlpaintrect carry that choice between calls,
''' and the shared flag pathadjustmentframedrawn records whether a frame is on screen so it can be
''' erased by drawing it again. The arrow buttons paint their own blue or gray borders, driven by
''' the one-shot flag bdr.
''' </summary>
Public Class FormAdjustment
    ''' <summary>
    ''' Screen-coordinate square around the selected point; it must stay where it was last drawn,
    ''' because drawing the same square again is what erases it.
    ''' </summary>
    Dim controlpaintrect As Rectangle
    ''' <summary>
    ''' Index into the current path's points of the point the arrows move.
    ''' </summary>
    Public selectedpathpoint As Integer = 0
    ''' <summary>
    ''' One-shot flag read by the next arrow-button paint: True draws the blue pn1 border and is
    ''' cleared at once, False draws the gray pn2 border.
    ''' </summary>
    Dim bdr As Boolean = False
    Dim pn2 As New Pen(Color.FromArgb(255, 144, 144, 144), 3)
    Dim pn1 As New Pen(Color.FromArgb(255, 51, 153, 255), 3)
    ''' <summary>
    ''' First index of the three outline points that can be adjusted: findpoint sets 2 for type
    ''' codes 5 and 6 and 6 for codes 7 and 8, otherwise it keeps its last value, 0 after
    ''' activation, and with 0 the arrows only beep for outlines.
    ''' </summary>
    Dim ptr As Integer = 0
    ''' <summary>
    ''' The four arrow clicks differ only in the direction code passed to adjustpath: 1 up, 2 left,
    ''' 3 right, 4 down.
    ''' </summary>
    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        Dim stp As Integer
        Try
            ' Keeps the clicked button's blue border, since its Refresh paints at once and
            ' consumes the flag.
            bdr = True
            ButtonUp.Refresh()
            ' Control held alone gives the fine step; at 96 dpi that is CInt(0.96) = 1 against
            ' CInt(3.84) = 4, which adjustpath turns back into about 1 or 4 screen pixels.
            If ModifierKeys = Keys.Control Then
                stp = CInt(bmp.HorizontalResolution / 100)
            Else
                stp = CInt(bmp.HorizontalResolution / 25)
            End If
            ' Paths and lines can move any point; outlines only when their type code in column 3
            ' is above 4 and findpoint has set ptr.
            If mOptions(currentitem) = "path" Or mOptions(currentitem) = "line" Then
                adjustpath(1, stp)
            ElseIf mOptions(currentitem) = "outline" And mArray(currentitem, 3) > 4 Then
                If ptr = 0 Then
                    Beep()
                    Exit Sub
                End If
                adjustpath(1, stp)
            End If
        Catch ex As Exception
            Beep()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as ButtonUp_Click, with direction 2.
    ''' </summary>
    Private Sub ButtonLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLeft.Click
        Dim stp As Integer
        Try
            bdr = True
            ButtonLeft.Refresh()
            If ModifierKeys = Keys.Control Then
                stp = CInt(bmp.HorizontalResolution / 100)
            Else
                stp = CInt(bmp.HorizontalResolution / 25)
            End If
            If mOptions(currentitem) = "path" Or mOptions(currentitem) = "line" Then
                adjustpath(2, stp)
            ElseIf mOptions(currentitem) = "outline" And mArray(currentitem, 3) > 4 Then
                If ptr = 0 Then
                    Beep()
                    Exit Sub
                End If
                adjustpath(2, stp)
            End If
        Catch ex As Exception
            Beep()
            Exit Sub
        End Try
    End Sub
    Private Sub ButtonRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRight.Click
        Dim stp As Integer
        Try
            bdr = True
            ButtonRight.Refresh()
            If ModifierKeys = Keys.Control Then
                stp = CInt(bmp.HorizontalResolution / 100)
            Else
                stp = CInt(bmp.HorizontalResolution / 25)
            End If
            If mOptions(currentitem) = "path" Or mOptions(currentitem) = "line" Then
                adjustpath(3, stp)
            ElseIf mOptions(currentitem) = "outline" And mArray(currentitem, 3) > 4 Then
                If ptr = 0 Then
                    Beep()
                    Exit Sub
                End If
                adjustpath(3, stp)
            End If
        Catch ex As Exception
            Beep()
            Exit Sub
        End Try
    End Sub
    Private Sub ButtonDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        Dim stp As Integer
        Try
            bdr = True
            ButtonDown.Refresh()
            If ModifierKeys = Keys.Control Then
                stp = CInt(bmp.HorizontalResolution / 100)
            Else
                stp = CInt(bmp.HorizontalResolution / 25)
            End If
            If mOptions(currentitem) = "path" Or mOptions(currentitem) = "line" Then
                adjustpath(4, stp)
            ElseIf mOptions(currentitem) = "outline" And mArray(currentitem, 3) > 4 Then
                If ptr = 0 Then
                    Beep()
                    Exit Sub
                End If
                adjustpath(4, stp)
            End If
        Catch ex As Exception
            Beep()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Moves the selected point by stps in direction v (1 up, 2 left, 3 right, 4 down), scaling the
    ''' move to image units, then redraws the picture and the frame.
    ''' </summary>
    Sub adjustpath(ByVal v As Integer, ByVal stps As Integer)
        ' Converts the dpi-based step back to screen pixels: at 96 dpi, 4 / 96 * 100 = 4.17 rounds
        ' to 4, and at 300 dpi the normal step 12 gives 12 / 300 * 100 = 4 as well.
        stps = CInt(stps / bmp.HorizontalResolution * 100)
        Try
            Dim p(mPaths(currentitem).PointCount - 1) As PointF
            p = DirectCast(mPaths(currentitem).PathPoints.Clone, PointF())
            ' Bitmap pixels per pixel of the picture box's image: a 2000-wide bitmap shown as a
            ' 500-wide image gives ratiox 4, so a 4-pixel step moves the point 16 image pixels
            ' while the frame moves 4 screen pixels.
            ratiox = bmp.Width / frmImage.PictureBox1.Image.Width
            ratioy = bmp.Height / frmImage.PictureBox1.Image.Height
            Select Case v
                Case 1
                    ' Y grows downward, so moving up subtracts.
                    p(selectedpathpoint).Y = p(selectedpathpoint).Y - stps * ratioy
                    controlpaintrect.Y = controlpaintrect.Y - stps
                Case 2
                    p(selectedpathpoint).X = p(selectedpathpoint).X - stps * ratiox
                    controlpaintrect.X = controlpaintrect.X - stps
                Case 3
                    p(selectedpathpoint).X = p(selectedpathpoint).X + stps * ratiox
                    controlpaintrect.X = controlpaintrect.X + stps
                Case 4
                    p(selectedpathpoint).Y = p(selectedpathpoint).Y + stps * ratioy
                    controlpaintrect.Y = controlpaintrect.Y + stps
            End Select
            ' The path is rebuilt from its points as connected lines once the point has moved. The
            ' old path is disposed first, since it is replaced.
            mPaths(currentitem).Dispose()
            mPaths(currentitem) = New Drawing2D.GraphicsPath
            mPaths(currentitem).AddLines(p)
            ' Column 15 equal to 1 marks a closed figure; AddLines alone leaves the figure open.
            If mArray(currentitem, 15) = 1 Then mPaths(currentitem).CloseFigure()
            ' The repaint shows the moved path, and the frame is then drawn at its shifted square
            ' and flagged as on screen.
            frmImage.PictureBox1.Refresh()
            ControlPaint.DrawReversibleFrame(controlpaintrect, Color.DarkBlue, System.Windows.Forms.FrameStyle.Thick)
            pathadjustmentframedrawn = True
        Catch ex As Exception
            Beep()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Runs each time the form is shown again, since closing only hides it: ptr is reset so
    ''' findpoint derives it afresh from the current item, then a point is selected and framed.
    ''' </summary>
    Private Sub FormAdjustment_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Processes pending window messages, including paints, before the frame is drawn on
        ' screen.
        Application.DoEvents()
        ptr = 0
        findpoint(0)
        ratiox = bmp.Width / frmImage.PictureBox1.Image.Width
        ratioy = bmp.Height / frmImage.PictureBox1.Image.Height
    End Sub
    ''' <summary>
    ''' Closing is cancelled and the form hidden, so this instance and its fields live on; the
    ''' picture is repainted over the frame first.
    ''' </summary>
    Private Sub FormAdjustment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmImage.PictureBox1.Refresh()
        Me.Hide()
        e.Cancel = True
    End Sub
    Private Sub ButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFind.Click

    End Sub
    ''' <summary>
    ''' Chooses the point to adjust and frames it: forw 0 starts a selection, 1 steps forward, -1
    ''' back, though for outlines any nonzero value steps forward.
    ''' </summary>
    Sub findpoint(ByVal forw As Integer)
        Dim backcolor As Color
        Dim scrPoint As Point
        Try
            scrPoint = frmImage.PictureBox1.PointToScreen(New Point(0, 0))
            Dim p(mPaths(currentitem).PointCount - 1) As PointF
            p = DirectCast(mPaths(currentitem).PathPoints.Clone, PointF())
            ' Type codes 5 and 6 allow points 2 to 4, codes 7 and 8 points 6 to 8; other codes
            ' leave ptr unchanged.
            If mArray(currentitem, 3) = 5 Or mArray(currentitem, 3) = 6 Then
                ptr = 2
            ElseIf mArray(currentitem, 3) = 7 Or mArray(currentitem, 3) = 8 Then
                ptr = 6
            End If
            ratiox = bmp.Width / frmImage.PictureBox1.Image.Width
            ratioy = bmp.Height / frmImage.PictureBox1.Image.Height
            backcolor = Color.DarkBlue
            ' Drawing the reversible frame again at its old square erases it, so the old frame
            ' goes before the new one is drawn.
            If pathadjustmentframedrawn Then
                ControlPaint.DrawReversibleFrame(controlpaintrect, backcolor, System.Windows.Forms.FrameStyle.Thick)
                pathadjustmentframedrawn = False
            End If
            If mOptions(currentitem) = "outline" Then
                ' Outlines cycle only through ptr, ptr+1 and ptr+2, starting at ptr+1: with ptr 2
                ' the order is 3, 4, 2, 3, and a selection below ptr-1 jumps to ptr+1.
                If forw = 0 Then
                    selectedpathpoint = ptr + 1
                Else
                    selectedpathpoint = selectedpathpoint + 1
                    If selectedpathpoint > ptr + 2 Then
                        selectedpathpoint = ptr
                    Else
                        If selectedpathpoint < ptr - 1 Then selectedpathpoint = ptr + 1
                    End If
                End If
                ' Up and down are offered only on point 3 or 7, the middle point of each outline
                ' group; the other points move only sideways.
                If selectedpathpoint = 3 Or selectedpathpoint = 7 Then
                    ButtonUp.Enabled = True
                    ButtonDown.Enabled = True
                Else
                    ButtonUp.Enabled = False
                    ButtonDown.Enabled = False
                End If
            Else
                ' Other paths step through every point with wrap-around; forw 0 and -1 both step
                ' back, so activation on a four-point path with point 0 selected moves to point 3.
                If forw = 1 Then
                    selectedpathpoint = selectedpathpoint + 1
                    If selectedpathpoint > p.GetUpperBound(0) Then selectedpathpoint = 0
                Else
                    selectedpathpoint = selectedpathpoint - 1
                    If selectedpathpoint < 0 Then selectedpathpoint = p.GetUpperBound(0)
                End If
            End If
            ' Divides the image point by the ratio and adds the picture box's screen origin, then
            ' centres a 16 by 16 square on it: point (400, 200) with ratio 4 and origin (100, 50)
            ' gives a frame at (192, 92).
            controlpaintrect.X = CInt(p(selectedpathpoint).X / ratiox - 8 + scrPoint.X)
            controlpaintrect.Y = CInt(p(selectedpathpoint).Y / ratioy - 8 + scrPoint.Y)
            controlpaintrect.Width = 16
            controlpaintrect.Height = 16
            ControlPaint.DrawReversibleFrame(controlpaintrect, backcolor, System.Windows.Forms.FrameStyle.Thick)
            pathadjustmentframedrawn = True
        Catch ex As Exception
            Beep()
            Exit Sub
        End Try
    End Sub
    Private Sub FormAdjustment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BackColor = wincolor
    End Sub
    ''' <summary>
    ''' Paints the other three buttons gray with bdr cleared, then sets bdr so the entered button's
    ''' immediate Refresh paints it blue; the other arrows follow the same pattern.
    ''' </summary>
    Private Sub ButtonUp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.MouseEnter
        bdr = False
        ButtonRight.Refresh()
        ButtonDown.Refresh()
        ButtonLeft.Refresh()
        bdr = True
        ButtonUp.Refresh()
    End Sub
    Private Sub ButtonLeft_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLeft.MouseEnter
        bdr = False
        ButtonRight.Refresh()
        ButtonDown.Refresh()
        ButtonUp.Refresh()
        bdr = True
        ButtonLeft.Refresh()
    End Sub
    Private Sub ButtonDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDown.MouseEnter
        bdr = False
        ButtonRight.Refresh()
        ButtonUp.Refresh()
        ButtonLeft.Refresh()
        bdr = True
        ButtonDown.Refresh()
    End Sub
    Private Sub ButtonRight_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRight.MouseEnter
        bdr = False
        ButtonUp.Refresh()
        ButtonDown.Refresh()
        ButtonLeft.Refresh()
        bdr = True
        ButtonRight.Refresh()
    End Sub
    ''' <summary>
    ''' Disabled buttons get no border; a True bdr is consumed by this paint, so only one button
    ''' turns blue per setting.
    ''' </summary>
    Private Sub ButtonUp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonUp.Paint
        If ButtonUp.Enabled Then
            If bdr Then
                bdr = False
                ' Inset by 1 and shrunk by 3 so the 3-pixel pen stays inside the button.
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonUp.Width - 3, ButtonUp.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonUp.Width - 3, ButtonUp.Height - 3))
            End If
        End If
    End Sub
    Private Sub ButtonLeft_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonLeft.Paint
        If ButtonLeft.Enabled Then
            If bdr Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonLeft.Width - 3, ButtonLeft.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonLeft.Width - 3, ButtonLeft.Height - 3))
            End If
        End If
    End Sub
    Private Sub ButtonDown_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonDown.Paint
        If ButtonDown.Enabled Then
            If bdr Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonDown.Width - 3, ButtonDown.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonDown.Width - 3, ButtonDown.Height - 3))
            End If
        End If
    End Sub
    Private Sub ButtonRight_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRight.Paint
        If ButtonRight.Enabled Then
            If bdr Then
                bdr = False
                e.Graphics.DrawRectangle(pn1, New Rectangle(1, 1, ButtonRight.Width - 3, ButtonRight.Height - 3))
            Else
                e.Graphics.DrawRectangle(pn2, New Rectangle(1, 1, ButtonRight.Width - 3, ButtonRight.Height - 3))
            End If
        End If
    End Sub
    ''' <summary>
    ''' A press on the left half of the find button steps back, the right half forward.
    ''' </summary>
    Private Sub ButtonFind_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonFind.MouseDown
        If e.X < ButtonFind.Width / 2 Then
            findpoint(-1)
        Else
            findpoint(1)
        End If
    End Sub
End Class
