Imports System.Drawing.Drawing2D

''' <summary>
''' The Draw menu of the map window and the mouse on the map: the tool picked in the menu
''' (operationtype) makes its item where the mouse puts it; with no tool, pressing on an item
''' selects it for frmresize and dragging moves it. Mouse positions are thumbnail pixels, items
''' are stored in page pixels (times ratiox, ratioy).
''' </summary>
Partial Public Class FormImage
    Inherits System.Windows.Forms.Form

    ' Where a drag began and where the mouse was last, in thumbnail pixels.
    Private dragstart As Point
    Private lastmouse As Point
    ' A tool rectangle (or a curved text chord) is being dragged.
    Private dragging As Boolean = False
    ' The selected item is being dragged.
    Private moving As Boolean = False
    ' The first click of a line or path.
    Private linestarted As Boolean = False
    Private linestart As Point
    ' The picture loaded by Draw > Image, placed by the next click.
    Private pendingimage As Bitmap
    ' Screen position of the mouse on the resize grip.
    Private gripstart As Point

#Region "Draw menu"

    ''' <summary>
    ''' Arms a tool: the cursor is the ImageListCursors image at index, or a cross when index is
    ''' -1. A selected item is let go.
    ''' </summary>
    Private Sub starttool(ByVal tool As String, ByVal index As Integer)
        Try
            operationtype = tool
            frmresize.Hide()
            frmAdj.Hide()
            PanelResize.Visible = False
            If tool = "line" Or tool = "path" Then
                linestarted = False
                linepath.Dispose()
                linepath = New GraphicsPath
            End If
            If index < 0 Then
                PictureBox1.Cursor = Cursors.Cross
            Else
                ' Through an icon stream: Mono takes a handle given to Cursor as an X cursor.
                Dim ms As New IO.MemoryStream
                Icon.FromHandle(CType(ImageListCursors.Images(index), Bitmap).GetHicon()).Save(ms)
                ms.Position = 0
                PictureBox1.Cursor = New Cursor(ms)
            End If
            PictureBox1.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ShapesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShapesToolStripMenuItem.Click
        frmShapes.Location = New Point(Me.Left + ButtonMenuDraw.Left + 8, Me.Top + PanelMenu.Height + 30)
        If frmShapes.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        starttool("outline", 2)
    End Sub

    Private Sub LineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LineToolStripMenuItem.Click
        starttool("line", 2)
    End Sub

    Private Sub PathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PathToolStripMenuItem.Click
        starttool("path", 3)
    End Sub

    Private Sub TextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextToolStripMenuItem.Click
        starttool("text", 2)
    End Sub

    ''' <summary>
    ''' Opens frmcurb for the text; the chord line then drawn on the map places it.
    ''' </summary>
    Private Sub CurvedTextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurvedTextToolStripMenuItem.Click
        starttool("curved text", 2)
        frmcurb = New FormCurbedText
        frmcurb.Location = New Point(Me.Left + 100, Me.Top + PanelMenu.Height + 30)
        frmcurb.Show()
    End Sub

    Private Sub ImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageToolStripMenuItem.Click
        Try
            OpenFileDialog1.Filter = "Images (*.png, jpg, gif, bmp, tif)|*.png;*.jpg;*.jpeg;*.gif;*.bmp;*.tif|All files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' A copy, so the file is not held open.
            Using b As New Bitmap(OpenFileDialog1.FileName)
                pendingimage = New Bitmap(b)
            End Using
            starttool("image", 4)
        Catch ex As Exception
            MessageBox.Show("Error opening the image file. " & ex.Message, "Image", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub HighlightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightToolStripMenuItem.Click
        starttool("highlight", 1)
    End Sub

    Private Sub EraseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EraseToolStripMenuItem.Click
        starttool("redact", 5)
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        starttool("cut", -1)
    End Sub

    ''' <summary>
    ''' Takes out every cut: the white holes (redactions with column 17 set) and the pieces lifted
    ''' from them (images with column 9 set), wherever the pieces were moved.
    ''' </summary>
    Private Sub UndoCutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoCutToolStripMenuItem.Click
        For t As Integer = 1 To mCount
            If mvalidate(t) = True Then
                If (mOptions(t) = "redact" And mArray(t, 17) <> 0) Or (mOptions(t) = "image" And mArray(t, 9) <> 0) Then
                    deletecurrentitem(t, True)
                End If
            End If
        Next
        frmresize.Hide()
        PanelResize.Visible = False
        PictureBox1.Refresh()
    End Sub

#End Region

#Region "Mouse on the map"

    Private Sub setratio()
        ratiox = bmp.Width / PictureBox1.Image.Width
        ratioy = bmp.Height / PictureBox1.Image.Height
    End Sub

    Private Function dragrectangle(ByVal p1 As Point, ByVal p2 As Point) As Rectangle
        Return New Rectangle(Math.Min(p1.X, p2.X), Math.Min(p1.Y, p2.Y), Math.Abs(p2.X - p1.X), Math.Abs(p2.Y - p1.Y))
    End Function

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        Try
            If e.Button <> MouseButtons.Left Then Exit Sub
            setratio()
            lastmouse = e.Location
            Select Case operationtype
                Case "outline", "highlight", "redact", "cut", "curved text"
                    dragging = True
                    dragstart = e.Location
                Case ""
                    ' The topmost item under the mouse is the last one painted there. Mono's
                    ' libgdiplus does not widen paths, so the regions of lines and paths come out
                    ' empty here; their outline, as wide as the paint widens it, stands in.
                    Dim hit As Integer = 0
                    Dim band As New Pen(Color.Black, 10 * ratiox)
                    For i As Integer = mCount To 1 Step -1
                        If mvalidate(i) = True And mRegions(i) IsNot Nothing Then
                            If mRegions(i).IsVisible(e.X * ratiox, e.Y * ratioy) Or ((mOptions(i) = "line" Or mOptions(i) = "path") AndAlso mPaths(i).IsOutlineVisible(e.X * ratiox, e.Y * ratioy, band)) Then
                                hit = i
                                Exit For
                            End If
                        End If
                    Next
                    If hit = 0 Then
                        frmresize.Hide()
                        frmAdj.Hide()
                        PanelResize.Visible = False
                        PictureBox1.Refresh()
                    Else
                        selectitem(hit)
                        moving = True
                    End If
            End Select
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Makes item i the current item: red frame, frmresize beside it (left of it when the right
    ''' side has no room), the resize grip, and frmcurb holding a curved text's settings for the
    ''' tool window's bend, angle and flip buttons.
    ''' </summary>
    Private Sub selectitem(ByVal i As Integer)
        currentitem = i
        activeframe = True
        If mOptions(i) = "image" Or mOptions(i) = "curved text" Then
            frmresize.imagesize = mImage(i).Size
        End If
        If mOptions(i) = "curved text" Then
            If frmcurb Is Nothing OrElse frmcurb.IsDisposed Then frmcurb = New FormCurbedText
            frmcurb.Textbox1.Text = mText(i)
            frmcurb.Textbox1.Font = mFonts(i)
            frmcurb.Textbox1.ForeColor = mColors(i)
            frmcurb.TextBoxDiameter.Text = mArray(i, 10)
            frmcurb.TextBoxLocation.Text = mArray(i, 11)
            frmcurb.CheckBoxCounterclock.Checked = CType(mArray(i, 12), Boolean)
        End If
        ' Text and pictures keep their proportions: only the height buttons size them.
        frmresize.ButtonWidthPlus.Visible = Not (mOptions(i) = "text" Or mOptions(i) = "image" Or mOptions(i) = "curved text")
        frmresize.ButtonWidthMinus.Visible = Not (mOptions(i) = "text" Or mOptions(i) = "image" Or mOptions(i) = "curved text")
        Dim b As RectangleF = mPaths(i).GetBounds
        ' Past the resize grip on the right side.
        Dim pt As Point = PictureBox1.PointToScreen(New Point(CInt((b.X + b.Width) / ratiox) + PanelResize.Width + 20, CInt(b.Y / ratioy)))
        If pt.X + frmresize.Width > screenwidth Then
            pt = PictureBox1.PointToScreen(New Point(CInt(b.X / ratiox) - frmresize.Width - 20, CInt(b.Y / ratioy)))
        End If
        frmresize.Location = pt
        frmresize.Show()
        showgrip()
        PictureBox1.Refresh()
    End Sub

    ''' <summary>
    ''' Puts the resize grip at the middle of the right side of the current item, for the items
    ''' that FormResize.movemarkups rebuilds from their bounds.
    ''' </summary>
    Private Sub showgrip()
        Dim o As String = mOptions(currentitem)
        If o = "image" Or o = "outline" Or o = "highlight" Or o = "redact" Then
            Dim b As RectangleF = mPaths(currentitem).GetBounds
            PanelResize.Left = PictureBox1.Left + CInt((b.X + b.Width + 2) / ratiox)
            PanelResize.Top = PictureBox1.Top + CInt((b.Y + b.Height / 2 - 10) / ratioy)
            PanelResize.Visible = True
            PanelResize.BringToFront()
        Else
            PanelResize.Visible = False
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Try
            If dragging Then
                PictureBox1.Refresh()
                If operationtype = "curved text" Then
                    gpb.DrawLine(drawingpen, dragstart, e.Location)
                Else
                    gpb.DrawRectangle(drawingpen, dragrectangle(dragstart, e.Location))
                End If
            ElseIf moving And e.Button = MouseButtons.Left Then
                Dim dx As Integer = e.X - lastmouse.X
                Dim dy As Integer = e.Y - lastmouse.Y
                If dx = 0 And dy = 0 Then Exit Sub
                Dim m As New Matrix
                m.Translate(dx * ratiox, dy * ratioy)
                mPaths(currentitem).Transform(m)
                lastmouse = e.Location
                showgrip()
                PictureBox1.Refresh()
            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Ends a drag: a tool rectangle becomes its item (a shape of frmShapes' kind, a yellow
    ''' highlight, a white redaction, or a cut: a white hole that only Undo cut(s) removes, under a
    ''' movable piece of the map), a chord line becomes the curved text of frmcurb; the tool ends.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        moving = False
        If dragging = False Then Exit Sub
        dragging = False
        Try
            Dim r As Rectangle = dragrectangle(dragstart, e.Location)
            ' A press without a drag makes nothing.
            If r.Width < 3 And r.Height < 3 Then
                PictureBox1.Refresh()
                Exit Sub
            End If
            Dim pr As New Rectangle(CInt(r.X * ratiox), CInt(r.Y * ratioy), CInt(r.Width * ratiox), CInt(r.Height * ratioy))
            If operationtype = "curved text" Then
                If frmcurb.Textbox1.Text.Trim = "" Then
                    Beep()
                    frmcurb.Textbox1.Focus()
                    PictureBox1.Refresh()
                    Exit Sub
                End If
                mCount_increase()
                currentitem = mCount
                completecurvedtext(CInt(e.X * ratiox), CInt(e.Y * ratioy), 0, New Point(CInt(dragstart.X * ratiox), CInt(dragstart.Y * ratioy)))
            Else
                If r.Width < 3 Or r.Height < 3 Then
                    PictureBox1.Refresh()
                    Exit Sub
                End If
                If operationtype = "cut" Then
                    ' The hole: white, and not clickable (column 17).
                    mCount_increase()
                    mOptions(mCount) = "redact"
                    mColors(mCount) = Color.White
                    mPaths(mCount) = New GraphicsPath
                    mPaths(mCount).AddRectangle(pr)
                    mArray(mCount, 17) = 1
                    mvalidate(mCount) = True
                    ' The piece, a picture of the map under the hole (column 9 marks it).
                    Dim piece As New Bitmap(pr.Width, pr.Height)
                    Dim g As Graphics = Graphics.FromImage(piece)
                    g.Clear(Color.White)
                    g.DrawImage(bmp, New Rectangle(0, 0, pr.Width, pr.Height), pr, GraphicsUnit.Pixel)
                    g.Dispose()
                    mCount_increase()
                    mOptions(mCount) = "image"
                    mImage(mCount) = piece
                    mArray(mCount, 9) = 1
                    frmresize.imagesize = piece.Size
                Else
                    mCount_increase()
                    mOptions(mCount) = operationtype
                    If operationtype = "outline" Then
                        mArray(mCount, 3) = frmShapes.shape
                        mArray(mCount, 5) = LineThickness
                        mArray(mCount, 15) = 1
                        mColors(mCount) = Color.Black
                    ElseIf operationtype = "highlight" Then
                        mColors(mCount) = Color.Yellow
                    Else
                        mColors(mCount) = Color.White
                    End If
                End If
                mPaths(mCount) = frmShapes.makeshape(CInt(mArray(mCount, 3)), pr, CInt(20 * bmp.HorizontalResolution / 100))
                mvalidate(mCount) = True
                currentitem = mCount
            End If
            endtool()
            newinsert = 1
            PictureBox1.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' A click (raised before MouseUp, at the press) is a placement: Line and Path take it as their
    ''' next point (frmConfirmation finishes them); Text and Image put their item here.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            Dim pt As Point = lastmouse
            Select Case operationtype
                Case "line", "path"
                    If linestarted = False Then
                        linestarted = True
                        linestart = pt
                        gpb.FillEllipse(Brushes.DarkRed, pt.X - 3, pt.Y - 3, 6, 6)
                        Exit Sub
                    End If
                    ' A line has two ends; more clicks wait for frmConfirmation.
                    If operationtype = "line" And linepath.PointCount >= 2 Then
                        Beep()
                        Exit Sub
                    End If
                    Dim prev As PointF = linestart
                    If linepath.PointCount > 0 Then prev = linepath.GetLastPoint
                    linepath.AddLine(prev, pt)
                    ' Drawn as FormConfirmation's Undo draws it.
                    PictureBox1.Refresh()
                    gpb.DrawPath(New Pen(Color.DarkRed, 3), linepath)
                    If frmConfirmation.Visible = False Then
                        frmConfirmation.Location = PictureBox1.PointToScreen(New Point(pt.X + 30, pt.Y + 30))
                        frmConfirmation.Show()
                    End If
                Case "text"
                    placetext(pt)
                Case "image"
                    mCount_increase()
                    mOptions(mCount) = "image"
                    mImage(mCount) = pendingimage
                    mPaths(mCount) = New GraphicsPath
                    mPaths(mCount).AddRectangle(New Rectangle(CInt(pt.X * ratiox), CInt(pt.Y * ratioy), pendingimage.Width, pendingimage.Height))
                    mvalidate(mCount) = True
                    currentitem = mCount
                    frmresize.imagesize = pendingimage.Size
                    pendingimage = Nothing
                    endtool()
                    newinsert = 1
                    PictureBox1.Refresh()
            End Select
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub endtool()
        operationtype = ""
        PictureBox1.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A text item at pt, filled by frmtextinput's OK; closed without OK, the item is dropped.
    ''' </summary>
    Private Sub placetext(ByVal pt As Point)
        endtool()
        mCount_increase()
        currentitem = mCount
        mOptions(mCount) = "text"
        mText(mCount) = ""
        mFonts(mCount) = MainFont
        mColors(mCount) = Color.Black
        mPaths(mCount) = New GraphicsPath
        mPaths(mCount).AddRectangle(New Rectangle(CInt(pt.X * ratiox), CInt(pt.Y * ratioy), 10, 10))
        mvalidate(mCount) = True
        frmtextinput = New FormTextInput
        frmtextinput.ButtonOK.Visible = True
        frmtextinput.ButtonOK.Left = 439
        frmtextinput.LabelInstructions.Visible = False
        frmtextinput.TextBox1.Font = MainFont
        frmtextinput.TextBox1.ForeColor = Color.Black
        frmtextinput.Location = PictureBox1.PointToScreen(New Point(pt.X + 30, pt.Y + 30))
        frmtextinput.TopMost = True
        frmtextinput.ShowDialog()
        If mText(currentitem) = "" Then
            deletecurrentitem(currentitem, True)
        Else
            newinsert = 1
            PictureBox1.Refresh()
        End If
    End Sub

#End Region

#Region "Resize grip"

    Private Sub PanelResize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelResize.MouseDown
        gripstart = Control.MousePosition
    End Sub

    ''' <summary>
    ''' Dragging the grip grows or shrinks the current item by the mouse's way (pictures keep their
    ''' proportions), then puts the grip back on its side.
    ''' </summary>
    Private Sub PanelResize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelResize.MouseMove
        If e.Button <> MouseButtons.Left Then Exit Sub
        Dim p As Point = Control.MousePosition
        Dim dx As Integer = p.X - gripstart.X
        Dim dy As Integer = p.Y - gripstart.Y
        If dx = 0 And dy = 0 Then Exit Sub
        gripstart = p
        frmresize.movemarkups(currentitem, CInt(dx * ratiox), CInt(dy * ratioy))
        showgrip()
        PanelResize.Capture = True
    End Sub

#End Region

End Class
