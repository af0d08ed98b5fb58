''' <summary>
''' Edits the currently selected annotation, whose index is the shared currentitem, through a set of
''' parallel per-item arrays: mOptions holds the kind, mArray holds numbered integer settings, and
''' mPaths, mFonts, mColors, mImage, mImagebackup and mText hold the rest. Each button handler reads
''' mOptions(currentitem) to choose its behaviour, changes one of those entries, and calls
''' frmImage.PictureBox1.Refresh so the picture repaints from the arrays. Resizing goes through
''' movemarkups, which rebuilds the item's GraphicsPath from new bounds and column 3. Curved-text
''' edits write into frmcurb's text boxes and then call completecurvedtext. Most handlers record the
''' edited property in op and turn any exception into a Beep, and closing the form only hides it.
''' </summary>
Public Class FormResize

    ''' <summary>
    ''' Resize step in bitmap pixels. Every handler that uses it first recomputes it from
    ''' bmp.HorizontalResolution, so the initial 8 is never used here. With Option Strict off the
    ''' Single result is rounded on assignment: at 96 dpi the normal step is 96/25 = 3.84, giving 4,
    ''' and the Control step is 0.96, giving 1; at 300 dpi they are 12 and 3.
    ''' </summary>
    Public stp As Integer = 8
    ''' <summary>
    ''' Set outside this class. Its Height/Width ratio fixes the proportions of image, barcode and
    ''' curved-text bounds whenever the height buttons resize them, whatever shape the current
    ''' bounds have.
    ''' </summary>
    Public imagesize As Size
    Public iteration As Integer = 0
    Private clr As Color = Color.FromArgb(255, 128, 128, 128)
    Private pn As Pen = New Pen(clr, 5)
    Private br As Brush = New SolidBrush(clr)
    Private br2 As Brush = New SolidBrush(Color.White)
    Private fnt As Font = New Font("Arial", 9)
    ''' <summary>
    ''' Scratch buffer that the mouse-enter handlers build up line by line with vbCrLf and then copy
    ''' into Label1.
    ''' </summary>
    Private help As String = ""
    ''' <summary>
    ''' Public record of the last kind of edit: "text", "color", "fill", "rotate", "white", "arrow",
    ''' "opacity", "width" or "adj". Resize, delete and bend operations set it to "".
    ''' </summary>
    Public op As String = ""
    Private bdr As Boolean = False
    Private pn2 As Pen = New Pen(Color.FromArgb(255, 144, 144, 144), 3)
    Private pn1 As Pen = New Pen(Color.FromArgb(255, 51, 153, 255), 3)

    ''' <summary>
    ''' Height plus. The two height buttons sit under the Height label, the two width buttons under
    ''' Width; each one recomputes stp before using it.
    ''' </summary>
    Private Sub ButtonHeightPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHeightPlus.Click

        ' For text this handler grows the font by one point whatever the step; other kinds grow by
        ' stp, so the Control key only matters for them.
        op = ""

        ' ModifierKeys must equal Keys.Control exactly, so Ctrl+Shift or Ctrl+Alt gives the coarse
        ' step.
        If Control.ModifierKeys = Keys.Control Then
            stp = bmp.HorizontalResolution / 100
        Else
            stp = bmp.HorizontalResolution / 25
        End If

        Try
            ' Font properties are read-only, so a new Font is built from the old name, size and
            ' style. The style goes through a String and back to FontStyle on the way.
            If mOptions(currentitem) = "text" Then
                Dim fam As String = mFonts(currentitem).Name
                Dim sz As Single = mFonts(currentitem).Size + 1
                Dim st As String = mFonts(currentitem).Style

                mFonts(currentitem) = New Font(fam, sz, CType(st, FontStyle), GraphicsUnit.Point)
            ElseIf mOptions(currentitem) = "image" Or mOptions(currentitem) = "barcode" Or mOptions(currentitem) = "curved text" Then

                ' For these kinds the width is grown directly and the height follows imagesize, so
                ' the result keeps imagesize's proportions. This branch sets no minimum when
                ' growing.
                frmImage.PanelResize.Visible = False
                Dim rct As RectangleF = mPaths(currentitem).GetBounds()
                ' The step is scaled once more by resolution/100: at 96 dpi with stp 4 the width
                ' grows by 3.84. With imagesize 200x100 and a new width of 103.84, the height
                ' becomes 51.92.
                rct.Width = rct.Width + stp * bmp.HorizontalResolution / 100

                rct.Height = rct.Width * (imagesize.Height / imagesize.Width)
                ' The path is replaced by a plain rectangle at the same X and Y, so the top-left
                ' corner stays fixed while the item grows right and down.
                mPaths(currentitem) = Nothing
                mPaths(currentitem) = New Drawing2D.GraphicsPath
                mPaths(currentitem).AddRectangle(rct)
            ElseIf mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
                movemarkups(currentitem, 0, stp * 2)
            Else
                movemarkups(currentitem, 0, stp)
            End If
            frmImage.PictureBox1.Refresh()
        Catch ex As Exception
            ' Any failure, such as no valid item at currentitem or no path, only beeps and leaves
            ' the picture unrepainted.
            Beep()
        End Try
    End Sub

    Private Sub ButtonWidthMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWidthMinus.Click

        op = ""
        If Control.ModifierKeys = Keys.Control Then
            stp = bmp.HorizontalResolution / 100
        Else
            stp = bmp.HorizontalResolution / 25
        End If

        ' Shrinks only the width. For images, movemarkups derives the height from the current
        ' ratio, so they shrink in both directions.
        If mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
            movemarkups(currentitem, -stp * 2, 0)
        Else
            movemarkups(currentitem, -stp, 0)
            ' movemarkups repaints on its own once it has rebuilt the path, so the outline branch
            ' still shows its change.
            frmImage.PictureBox1.Refresh()
        End If

    End Sub



    ''' <summary>
    ''' Height minus. It mirrors ButtonHeightPlus, and for text it shrinks the font by one point.
    ''' </summary>
    Private Sub ButtonHeightMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHeightMinus.Click

        op = ""
        If Control.ModifierKeys = Keys.Control Then
            stp = bmp.HorizontalResolution / 100
        Else
            stp = bmp.HorizontalResolution / 25
        End If
        If mOptions(currentitem) = "text" Then
            Dim fam As String = mFonts(currentitem).Name
            ' Shrinks by one point at a time. Font sizes are Single, so the check just below stops
            ' at the step that would reach 0.
            Dim sz As Single = mFonts(currentitem).Size - 1
            Dim st As String = mFonts(currentitem).Style
            ' A font needs a size above 0: at 1 point the text gets no smaller.
            If sz <= 0 Then
                Beep()
                Exit Sub
            End If

            mFonts(currentitem) = New Font(fam, sz, CType(st, FontStyle), GraphicsUnit.Point)
            frmImage.PictureBox1.Refresh()

        ElseIf mOptions(currentitem) = "image" Or mOptions(currentitem) = "barcode" Or mOptions(currentitem) = "curved text" Then

            frmImage.PanelResize.Visible = False
            Dim rct As RectangleF = mPaths(currentitem).GetBounds()
            ' Same scaling as ButtonHeightPlus: at 96 dpi with stp 4 the width drops by 3.84. The
            ' height is then recomputed from imagesize, not from the old bounds.
            rct.Width = rct.Width - stp * bmp.HorizontalResolution / 100

            rct.Height = rct.Width * (imagesize.Height / imagesize.Width)
            ' The same smallest size as movemarkups keeps.
            If rct.Height < 11 Or rct.Width < 21 Then Exit Sub
            ' Reached only when the new bounds pass the minimum, so a rejected shrink leaves the
            ' old path, and a hidden PanelResize, in place.
            mPaths(currentitem) = Nothing
            mPaths(currentitem) = New Drawing2D.GraphicsPath
            mPaths(currentitem).AddRectangle(rct)

            frmImage.PictureBox1.Refresh()
        Else
            ' Same double step for outline shape 3 as the other size buttons; movemarkups refuses
            ' any result under 11 high or 21 wide.
            If mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
                movemarkups(currentitem, 0, -stp * 2)
            Else
                movemarkups(currentitem, 0, -stp)
            End If
            frmImage.PictureBox1.Refresh()
        End If
    End Sub

    Private Sub ButtonWidthPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWidthPlus.Click

        op = ""
        If Control.ModifierKeys = Keys.Control Then
            stp = bmp.HorizontalResolution / 100
        Else
            stp = bmp.HorizontalResolution / 25
        End If

        ' Grows only the width. For images, movemarkups scales the height by the current ratio;
        ' for other kinds the height is unchanged.
        If mOptions(currentitem) = "outline" And mArray(currentitem, 3) = 3 Then
            movemarkups(currentitem, stp * 2, 0)
        Else
            movemarkups(currentitem, stp, 0)
            frmImage.PictureBox1.Refresh()
        End If
    End Sub

    Private Sub ButtonCancel_BackgroundImageLayoutChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The adjustments window is hidden each time this form gets focus; ButtonAdjustments_Click
    ''' places it and shows it again.
    ''' </summary>
    Private Sub FormResize_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        frmAdj.Hide()
    End Sub

    ''' <summary>
    ''' The close is cancelled and the form only hidden, so the same instance, with its stp and op,
    ''' is shown again next time. The cursor and resize panel on the image are reset before the
    ''' repaint.
    ''' </summary>
    Private Sub FormResize_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        frmImage.PictureBox1.Cursor = Cursors.Default
        frmImage.PanelResize.Visible = False
        Me.Hide()
        frmImage.PictureBox1.Refresh()
        e.Cancel = True
    End Sub

    Private Sub FormResize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps this tool window above frmImage while the user works on the picture.
        TopMost = True
        ' ButtonUtility stays on the form but is moved to the left of the visible client area.
        ButtonUtility.Left = -100
    End Sub


    Private Sub ButtonText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonText.Click

        Try
            op = "text"
            Dim xx As Integer
            Dim yy As Integer

            ' Only text and curved-text items open an editor; for other kinds the handler just
            ' repaints. Each time, a new dialog instance is created and filled from the item's
            ' arrays.
            If mOptions(currentitem) = "text" Then
                frmtextinput = New FormTextInput

                frmtextinput.TextBox1.Text = mText(currentitem)
                ' A CRLF in the stored text decides whether the editor opens in multiline mode.
                ' With AcceptButton cleared, Enter is not taken by a default button.
                If mText(currentitem).IndexOf(ChrW(13) & ChrW(10)) > -1 Then
                    frmtextinput.CheckBoxMultiline.Checked = True
                    frmtextinput.TextBox1.Multiline = True
                    frmtextinput.TextBox1.WordWrap = False
                    frmtextinput.AcceptButton = Nothing
                    frmtextinput.TextBox1.Height = 80


                    ' Column 16 holds the alignment: 0 is left, 1 centre, 2 right. It is read only
                    ' for multiline text; other values leave the radio buttons as the dialog set
                    ' them.
                    If mArray(currentitem, 16) = 0 Then
                        frmtextinput.RadioButtonAlignmentLeft.Checked = True
                    ElseIf mArray(currentitem, 16) = 1 Then
                        frmtextinput.RadioButtonAlignmentCenter.Checked = True
                    ElseIf mArray(currentitem, 16) = 2 Then
                        frmtextinput.RadioButtonAlignmentRight.Checked = True
                    End If
                Else
                    frmtextinput.CheckBoxMultiline.Checked = False
                    frmtextinput.TextBox1.Multiline = False
                    frmtextinput.TextBox1.WordWrap = True
                    frmtextinput.TextBox1.Height = 30
                End If

                frmtextinput.Text = "Text Annotation (EDIT)"
                frmtextinput.ButtonOK.Text = "OK"
                frmtextinput.ButtonOK.Left = 439
                frmtextinput.ButtonOK.Visible = True
                frmtextinput.LabelInstructions.Visible = False

                frmtextinput.TextBox1.ForeColor = mColors(currentitem)
                ' The stored size is divided by resolution/100 for display: at 300 dpi a 36-point
                ' font shows as 12 points in the edit box, and at 100 dpi it is unchanged.
                frmtextinput.TextBox1.Font = New Font(mFonts(currentitem).Name, mFonts(currentitem).Size / bmp.HorizontalResolution * 100, mFonts(currentitem).Style)

                xx = 100
                yy = 200

                frmtextinput.Location = New Point(xx, yy)
                frmtextinput.TopMost = True
                ' ShowDialog blocks, so the repaints below run only after the editor closes.
                frmtextinput.ShowDialog()

            ElseIf mOptions(currentitem) = "curved text" Then

                ' frmcurb is replaced here, and the thickness, bend and flip handlers later read
                ' and write this instance's text boxes. Column 10 fills the diameter, column 11
                ' the location, and column 12 the counterclockwise box (any nonzero value is
                ' True).
                frmcurb = New FormCurbedText
                frmcurb.Textbox1.ForeColor = mColors(currentitem)
                frmcurb.Textbox1.Text = mText(currentitem)
                frmcurb.Textbox1.Font = mFonts(currentitem)
                frmcurb.TextBoxDiameter.Text = mArray(currentitem, 10)
                frmcurb.TextBoxLocation.Text = mArray(currentitem, 11)
                frmcurb.CheckBoxCounterclock.Checked = CType(mArray(currentitem, 12), Boolean)
                frmcurb.Text = "Curved Text (EDIT)"
                frmcurb.LabelInstructions.Visible = False
                frmcurb.ButtonTextOK.Visible = True

                xx = 100
                yy = 200

                frmcurb.Location = New Point(xx, yy)
                frmcurb.TopMost = True
                frmcurb.ShowDialog()

            End If
            Refresh()
            frmImage.PictureBox1.Refresh()


        Catch ex As Exception
            Beep()
        End Try

    End Sub


    Private Sub ButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColor.Click
        Try
            op = "color"

            ' Cancelling the dialog leaves the colour unchanged and skips the repaint.
            If frmImage.ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            mColors(currentitem) = frmImage.ColorDialog1.Color

            frmImage.PictureBox1.Refresh()

        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub ButtonFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFill.Click

        Try
            op = "fill"
            ' Column 6 is the fill selection and cycles 0 to 7; any value of 7 or above goes back
            ' to 0. For other kinds nothing changes and the picture only repaints.
            If mOptions(currentitem) = "outline" Or mOptions(currentitem) = "path" Or mOptions(currentitem) = "freehand" Then
                If mArray(currentitem, 6) < 7 Then

                    mArray(currentitem, 6) += 1
                Else
                    mArray(currentitem, 6) = 0

                End If
            End If

            frmImage.PictureBox1.Refresh()

        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub ButtonRotate_Dash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotate_Dash.Click

        Try

            op = "rotate"
            frmImage.PanelResize.Visible = False

            ' One button, two meanings, chosen by kind: images, barcodes, text and outline shape 4
            ' turn by 90 degrees, while other outlines, paths and lines step column 14 through 0,
            ' 1 and 2, the line styles its help text names.
            If mOptions(currentitem) = "image" Or mOptions(currentitem) = "barcode" Then
                ' RotateFlip changes the bitmap in place, and its white backup with it. The bounds
                ' then swap width and height around the same top-left corner.
                mImage(currentitem).RotateFlip(RotateFlipType.Rotate90FlipNone)
                If mImagebackup(currentitem) IsNot Nothing Then mImagebackup(currentitem).RotateFlip(RotateFlipType.Rotate90FlipNone)
                Dim rect As RectangleF = mPaths(currentitem).GetBounds()
                ' The old height is kept before it is overwritten. CType to Integer rounds it, so
                ' a fractional height loses its fraction in the new width.
                Dim x As Integer = CType(rect.Height, Integer)
                rect.Height = rect.Width
                rect.Width = x

                mPaths(currentitem) = Nothing
                mPaths(currentitem) = New Drawing2D.GraphicsPath
                mPaths(currentitem).AddRectangle(rect)
                frmImage.PanelResize.Left = CInt((rect.X + rect.Width + 2) / ratiox)
                frmImage.PanelResize.Top = CInt((rect.Y + rect.Height / 2 - 10) / ratioy)

            ElseIf mOptions(currentitem) = "outline" Then
                ' Only outline shape 4 stores an angle in column 2; it steps 0, 90, 180, 270 and
                ' back to 0, and any other angle, such as one typed into FormRotation, restarts at
                ' 0.
                If mArray(currentitem, 3) = 4 Then
                    If mArray(currentitem, 2) = 0 Then
                        mArray(currentitem, 2) = 90
                    ElseIf mArray(currentitem, 2) = 90 Then
                        mArray(currentitem, 2) = 180
                    ElseIf mArray(currentitem, 2) = 180 Then
                        mArray(currentitem, 2) = 270
                    ElseIf mArray(currentitem, 2) = 270 Then
                        mArray(currentitem, 2) = 0
                    Else
                        mArray(currentitem, 2) = 0
                    End If
                Else
                    ' Other outline shapes cycle column 14 through 0, 1, 2 and back to 0; any
                    ' value other than 0 or 1 goes to 0.
                    If mArray(currentitem, 14) = 0 Then
                        mArray(currentitem, 14) = 1
                    ElseIf mArray(currentitem, 14) = 1 Then
                        mArray(currentitem, 14) = 2
                    Else
                        mArray(currentitem, 14) = 0

                    End If
                End If

            ElseIf mOptions(currentitem) = "text" Then
                ' Text uses the same four-step angle cycle in column 2 as outline shape 4.
                If mArray(currentitem, 2) = 0 Then
                    mArray(currentitem, 2) = 90
                ElseIf mArray(currentitem, 2) = 90 Then
                    mArray(currentitem, 2) = 180
                ElseIf mArray(currentitem, 2) = 180 Then
                    mArray(currentitem, 2) = 270
                ElseIf mArray(currentitem, 2) = 270 Then
                    mArray(currentitem, 2) = 0
                Else
                    mArray(currentitem, 2) = 0

                End If
            ElseIf mOptions(currentitem) = "path" Then
                ' Paths and lines share the column 14 cycle with outlines. Curved text and
                ' freehand items fall through and only repaint.
                If mArray(currentitem, 14) = 0 Then
                    mArray(currentitem, 14) = 1
                ElseIf mArray(currentitem, 14) = 1 Then
                    mArray(currentitem, 14) = 2
                Else
                    mArray(currentitem, 14) = 0

                End If

            ElseIf mOptions(currentitem) = "line" Then
                If mArray(currentitem, 14) = 0 Then
                    mArray(currentitem, 14) = 1
                ElseIf mArray(currentitem, 14) = 1 Then
                    mArray(currentitem, 14) = 2
                Else
                    mArray(currentitem, 14) = 0

                End If

            End If

            frmImage.PictureBox1.Refresh()

        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWhite.Click
        Try
            op = "white"
            ' Column 8 is the white-transparency flag. The backup is taken each time white is
            ' switched on, so it holds the image as it is then (turned or flipped), and restoring
            ' clones it.
            If mArray(currentitem, 8) = 0 Then
                ' The backup must exist before MakeTransparent changes the bitmap in place,
                ' because it is the only way back to the white pixels.
                mImagebackup(currentitem) = CType(mImage(currentitem).Clone, Bitmap)
                mImage(currentitem).MakeTransparent(Color.White)
                mArray(currentitem, 8) = 1
            ElseIf mArray(currentitem, 8) = 1 Then
                ' Column 8 values other than 0 and 1 change nothing.
                mImage(currentitem) = CType(mImagebackup(currentitem).Clone, Bitmap)

                mArray(currentitem, 8) = 0
            End If

            frmImage.PictureBox1.Refresh()
        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click

        op = ""
        ' Same call the Delete key makes in FormResize_KeyDown.
        deletecurrentitem(currentitem, False)

    End Sub


    Private Sub ButtonArrows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonArrows.Click
        op = "arrow"
        ' Column 7 cycles 1 to 4: an unset 0 becomes 1, and 4 wraps to 1. The help text lists
        ' arrowheads at one or both ends.
        mArray(currentitem, 7) += 1
        If mArray(currentitem, 7) > 4 Then mArray(currentitem, 7) = 1

        frmImage.PictureBox1.Refresh()

    End Sub

    Private Sub ButtonOpacity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpacity.Click

        op = "opacity"

        Try

            ' Column 4 is alpha, with 0 read as fully opaque here and in the plus and minus
            ' buttons. The toggle therefore alternates 0 and 128, the 100% and 50% the help text
            ' gives. Any value from 1 to 254 goes to 0, and 255 or above goes to 128.
            If mArray(currentitem, 4) = 0 Then
                mArray(currentitem, 4) = 128
            ElseIf mArray(currentitem, 4) < 255 Then
                mArray(currentitem, 4) = 0
            Else
                mArray(currentitem, 4) = 128

            End If

            frmImage.PictureBox1.Refresh()

        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonThickness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThickness.Click
        Try

            op = "width"

            ' LineThickness is set outside this class. A width already at that default only beeps.
            ' Below 12 the width snaps to the default; 12 or more becomes 18.
            If mArray(currentitem, 5) = LineThickness Then
                Beep()
                Exit Sub
            End If

            If mArray(currentitem, 5) < 12 Then
                mArray(currentitem, 5) = LineThickness
            Else
                mArray(currentitem, 5) = 18
            End If
            frmImage.PictureBox1.Refresh()

        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonOpacityMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpacityMinus.Click
        Try
            op = "opacity"

            ' 0 means opaque, so it is first turned into 255 to give the subtraction a start.
            If mArray(currentitem, 4) = 0 Then
                mArray(currentitem, 4) = 255
            End If
            ButtonOpacityPlus.Enabled = True
            ' Steps of 30 from 255 run 225, 195, 165, 135, 105, 75, 45, 15; the next press wraps
            ' back to 255 and disables Plus. From 128 the steps run 98, 68, 38, and then the next
            ' press wraps.
            If mArray(currentitem, 4) > 39 Then
                mArray(currentitem, 4) = mArray(currentitem, 4) - 30
                frmImage.PictureBox1.Refresh()
            Else
                mArray(currentitem, 4) = 255
                frmImage.PictureBox1.Refresh()
                ButtonOpacityPlus.Enabled = False
            End If

        Catch
        End Try
    End Sub

    Private Sub ButtonOpacityPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpacityPlus.Click
        Try
            op = "opacity"
            ButtonOpacityMinus.Enabled = True
            ' 0 and 255 both mean fully opaque, so Plus has nothing to add and is disabled.
            If mArray(currentitem, 4) = 255 Or mArray(currentitem, 4) = 0 Then
                ButtonOpacityPlus.Enabled = False
                Exit Sub
            End If

            ' Adds 30 until the value would pass 255: 225 becomes 255, and the final check then
            ' disables Plus. Any value from 241 to 254 jumps straight to 255.
            If mArray(currentitem, 4) < 241 Then
                mArray(currentitem, 4) = mArray(currentitem, 4) + 30

                frmImage.PictureBox1.Refresh()
            Else
                mArray(currentitem, 4) = 255
                frmImage.PictureBox1.Refresh()
                ButtonOpacityPlus.Enabled = False
            End If
            If mArray(currentitem, 4) >= 255 Then
                mArray(currentitem, 4) = 255
                ButtonOpacityPlus.Enabled = False
            End If

        Catch
        End Try
    End Sub

    Private Sub ButtonThicknessMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThicknessMinus.Click
        Try
            ' For curved text the thickness buttons move the text's position angle by 3 degrees,
            ' as the label's help text explains; for other kinds they change column 5.
            If mOptions(currentitem) = "curved text" Then
                op = ""
                Dim loc As Single = CType(frmcurb.TextBoxLocation.Text, Single)
                ' Keeps the angle in the range -180 to 180 by working in 0 to 360 and mapping
                ' back. For example, -10 becomes 350, then 347, then -13; 1 gives -2.
                If loc < 0 Then loc = 360 + loc
                loc = loc - 3
                If loc > 180 Then loc = loc - 360
                frmcurb.TextBoxLocation.Text = Format(loc, "0.00")


                ' The new angle is already in frmcurb's text box when completecurvedtext is called
                ' with the item's top-left corner and its column 4 value.
                Dim rct As RectangleF = mPaths(currentitem).GetBounds()
                Dim xo As Integer = CType(rct.X, Integer)
                Dim yo As Integer = CType(rct.Y, Integer)
                Dim fixed As Integer = CType(mArray(currentitem, 4), Integer)
                Dim pnt As Point = New Point(0, 0)
                completecurvedtext(xo, yo, fixed, pnt)

            Else


                op = "width"
                ButtonThicknessPlus.Enabled = True
                ' Width counts down to 1 and no lower; reaching 1 disables Minus, and any press
                ' re-enables Plus.
                If mArray(currentitem, 5) > 1 Then mArray(currentitem, 5) = mArray(currentitem, 5) - 1
                If mArray(currentitem, 5) = 1 Then
                    ButtonThicknessMinus.Enabled = False
                End If
            End If

            frmImage.PictureBox1.Refresh()

        Catch
        End Try
    End Sub

    Private Sub ButtonThicknessPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonThicknessPlus.Click
        Try
            If mOptions(currentitem) = "curved text" Then
                op = ""
                Dim loc As Single = CType(frmcurb.TextBoxLocation.Text, Single)
                ' Same normalisation as ButtonThicknessMinus but adding 3: 179 becomes 182, which
                ' maps to -178.
                If loc < 0 Then loc = 360 + loc
                loc = loc + 3
                If loc > 180 Then loc = loc - 360
                frmcurb.TextBoxLocation.Text = Format(loc, "0.00")


                Dim rct As RectangleF = mPaths(currentitem).GetBounds()
                Dim xo As Integer = CType(rct.X, Integer)
                Dim yo As Integer = CType(rct.Y, Integer)
                Dim fixed As Integer = CType(mArray(currentitem, 4), Integer)
                Dim pnt As Point = New Point(0, 0)
                completecurvedtext(xo, yo, fixed, pnt)
            Else

                op = "width"
                ' Lines have no upper limit; other kinds stop at 10, and a press at 10 or above
                ' disables Plus without changing the width.
                If mOptions(currentitem) = "line" Then

                ElseIf mArray(currentitem, 5) >= 10 Then
                    ButtonThicknessPlus.Enabled = False
                    Exit Sub
                End If

                mArray(currentitem, 5) = mArray(currentitem, 5) + 1
                ButtonThicknessMinus.Enabled = True
            End If
            frmImage.PictureBox1.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub GroupBoxResize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBoxResize.MouseEnter
        ' Images get resize wording. For other kinds, whether ButtonWidthMinus is visible decides
        ' whether the text mentions separate horizontal and vertical resizing.
        If mOptions(currentitem) = "image" Then
            help = vbCrLf
            help += "Use these options to"
            help += vbCrLf
            help += "resize the image."
        Else
            help = "Use these options to "
            help += vbCrLf
            help += "resize the object"
            If ButtonWidthMinus.Visible Then
                help += vbCrLf
                help += "horizontally or vertically."
            Else
                help += "."
            End If

        End If
        Label1.Text = help
    End Sub

    Private Sub GroupBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        help = "Use these options for small"
        help += vbCrLf
        help += "size adjustments.  You can"
        help += vbCrLf
        help += "also drag the objects."
        Label1.Text = help
    End Sub


    Private Sub ButtonText_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonText.MouseEnter
        help = "Make changes to the text,"
        help += vbCrLf
        help += "fonts and color."
        help += vbCrLf
        Label1.Text = help
    End Sub

    Private Sub ButtonStyle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        help = "Change default rectangle to"
        help += vbCrLf
        help += "another style: ellipse, arrow, "
        help += vbCrLf
        help += "rounded rectangle, bubble."
        help += vbCrLf
        help += "Iterate through the options."
        Label1.Text = help
    End Sub

    Private Sub ButtonRotate_Dash_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRotate_Dash.MouseEnter
        ' Picks the help text to match ButtonRotate_Dash_Click: line style for lines, paths and
        ' outlines, and rotation for everything else.
        If mOptions(currentitem) = "line" Or mOptions(currentitem) = "path" Or mOptions(currentitem) = "outline" Then
            help = "Select a line style:"
            help += vbCrLf
            help += "Solid, dotted, dash. "
            help += vbCrLf
            help += "Iterate through the options."
            Label1.Text = help
        Else
            help = "Rotate the objects: clockwise,"
            help += vbCrLf
            help += "counterclockwise, upside. "
            help += vbCrLf
            help += "Iterate through the options."
            Label1.Text = help
        End If
    End Sub
    Private Sub ButtonFill_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFill.MouseEnter
        help = "Fill the shape with default"
        help += vbCrLf
        help += "color or hatch pattern. "
        help += vbCrLf
        help += "Iterate through the many"
        help += vbCrLf
        help += "selections."
        Label1.Text = help
    End Sub

    Private Sub ButtonArrows_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonArrows.MouseEnter
        help = "Add arrows heads to the line"
        help += vbCrLf
        help += "or path.  Arrows can be  "
        help += vbCrLf
        help += "at oneor both ends."
        help += vbCrLf
        help += "Iterate through the options."
        Label1.Text = help
    End Sub

    Private Sub ButtonColor_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonColor.MouseEnter
        help = "Change the color of the "
        help += vbCrLf
        help += "objects."
        Label1.Text = help
    End Sub


    Private Sub ButtonMove_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        help = "Move the insert object by"
        help += vbCrLf
        help += "clicking.  You can"
        help += vbCrLf
        help += "also drag the object."
        help += vbCrLf
        Label1.Text = help
    End Sub


    Private Sub ButtonAdjustments_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdjustments.MouseEnter
        help = "Make point adjustments to"
        help += vbCrLf
        help += "the path lines and  "
        help += vbCrLf
        help += "bubble box."
        help += vbCrLf
        Label1.Text = help
    End Sub


    Private Sub ButtonDelete_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.MouseEnter
        help = "Delete the current object. "
        help += vbCrLf
        help += "You cannot undo the action."
        Label1.Text = help
    End Sub


    Private Sub ButtonOpacity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpacity.MouseEnter
    End Sub


    Private Sub ButtonThickness_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonThickness.MouseEnter
    End Sub


    Private Sub ButtonWhite_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonWhite.MouseEnter
        help = "Make the white background "
        help += vbCrLf
        help += "the image transparent."
        Label1.Text = help
    End Sub


    Private Sub LabelOpacity_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelOpacity.MouseEnter
        help = "Change the opacity. Press "
        help += vbCrLf
        help += "Plus or Minus button. Press"
        help += vbCrLf
        help += "the recycle button to toggle."
        help += vbCrLf
        help += "between 50% and 100%."
        Label1.Text = help
    End Sub


    Private Sub LabelThickness_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelThickness.MouseEnter
        ' Matches the thickness buttons, which move the angle for curved text instead of changing
        ' the width.
        If mOptions(currentitem) = "curved text" Then
            help = "Change the angle of the curve"
            help += vbCrLf
            help += "Press the Plus or Minus "
            help += vbCrLf
            help += "button to adjust  Press"
            help += vbCrLf
            help += "recycle button for the default."
        Else
            help = "Change the thickness of the"
            help += vbCrLf
            help += "lines or shapes. Press the "
            help += vbCrLf
            help += "Plus or Minus button. Press"
            help += vbCrLf
            help += "recycle button for the default."

        End If
        Label1.Text = help
    End Sub

    Private Sub ButtonFlip_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFlip.MouseEnter
        ' Three wordings, matching the three branches of ButtonFlip_Click: direction for curved
        ' text, horizontal flip for images, and bubble type for other kinds.
        If mOptions(currentitem) = "curved text" Then
            help = "Direction of text."
            help += vbCrLf
            help += "Toggle between clockwise"
            help += vbCrLf
            help += "and counterclockwise."
        ElseIf mOptions(currentitem) = "image" Then
            help = "Horizontal flip."
            help += vbCrLf
            help += "For vertical flip"
            help += vbCrLf
            help += "combine Rotate and Flip."
        Else
            help = "Select one of the four types"
            help += vbCrLf
            help += "of text bubbles."
        End If

        Label1.Text = help
    End Sub


    Private Sub ButtonBringtofront_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBringtofront.MouseEnter
        help = "Bring current object. "
        help += vbCrLf
        help += "to front."
        Label1.Text = help
    End Sub


    Private Sub LabelBend_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelBend.MouseEnter
        help = "Bend the line."
        help += vbCrLf
        help += "Plus or Minus button. Press"
        help += vbCrLf
        help += "recycle button to reset."
        Label1.Text = help

    End Sub

    ''' <summary>
    ''' Clears the help label when the pointer is over the form itself rather than a control.
    ''' </summary>
    Private Sub FormResize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        help = ""
        Label1.Text = help
    End Sub


    Private Sub ButtonAdjustments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdjustments.Click
        Try
            op = "adj"
            frmAdj.Text = "Adjustments"
            frmAdj.ButtonFind.Visible = True
            frmAdj.GroupBox2.Top = 37
            frmAdj.Height = 230
            frmAdj.Tag = "adj"
            ' frmAdj goes 20 pixels right of this form if it fits within screenwidth with a
            ' 30-pixel margin, otherwise 20 pixels left. With screenwidth 1920, frmAdj 300 wide
            ' and this form 250 wide, the cut-off is 1340: Left 1000 places it at 1270, and Left
            ' 1400 places it at 1080.
            If frmresize.Left < screenwidth - frmAdj.Width - frmresize.Width - 30 Then
                frmAdj.Left = frmresize.Left + frmresize.Width + 20

            Else
                frmAdj.Left = frmresize.Left - frmAdj.Width - 20

            End If
            frmAdj.Top = frmresize.Top
            frmAdj.Show()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFlip.Click
        Try
            If mOptions(currentitem) = "curved text" Then

                ' Toggles the direction box on frmcurb, the instance ButtonText_Click created, and
                ' rebuilds the curved text from it.
                If frmcurb.CheckBoxCounterclock.Checked = True Then
                    frmcurb.CheckBoxCounterclock.Checked = False
                Else
                    frmcurb.CheckBoxCounterclock.Checked = True
                End If

                Dim rct As RectangleF = mPaths(currentitem).GetBounds()
                Dim xo As Integer = CType(rct.X, Integer)
                Dim yo As Integer = CType(rct.Y, Integer)
                Dim fixed As Integer = CType(mArray(currentitem, 4), Integer)
                Dim pnt As Point = New Point(0, 0)
                completecurvedtext(xo, yo, fixed, pnt)
                frmImage.PictureBox1.Refresh()
            ElseIf mOptions(currentitem) = "image" Then
                ' Column 18 records the horizontal flip; any nonzero value counts as flipped and
                ' resets to 0.
                If CType(mArray(currentitem, 18), Boolean) = False Then
                    mArray(currentitem, 18) = 1
                Else
                    mArray(currentitem, 18) = 0
                End If


                ' The backup is flipped as well, so switching white transparency off restores a
                ' flipped image.
                mImage(currentitem).RotateFlip(RotateFlipType.RotateNoneFlipX)
                If mImagebackup(currentitem) IsNot Nothing Then mImagebackup(currentitem).RotateFlip(RotateFlipType.RotateNoneFlipX)
                frmImage.PictureBox1.Refresh()
            Else
                ' Bubble shapes 5 to 8 cycle 5, 6, 7, 8, 5. Shapes 4 and below are unchanged and
                ' not rebuilt; a value above 8 is not cycled but is still rebuilt below.
                Select Case mArray(currentitem, 3)
                    Case 5
                        mArray(currentitem, 3) = 6
                    Case 6
                        mArray(currentitem, 3) = 7
                    Case 7
                        mArray(currentitem, 3) = 8
                    Case 8
                        mArray(currentitem, 3) = 5
                End Select
                If mArray(currentitem, 3) > 4 Then
                    mPaths(currentitem) = frmShapes.makeshape(mArray(currentitem, 3), mPaths(currentitem).GetBounds, 0)
                    frmImage.PictureBox1.Refresh()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonBend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBend.Click

        Try
            op = ""
            If mOptions(currentitem) = "curved text" Then
                ' For curved text, the bend reset sets the diameter to cm times 5 and rebuilds;
                ' for other kinds it clears the bend in column 13 and enables both bend buttons.
                frmcurb.TextBoxDiameter.Text = CType(cm * 5, String)
                Dim rct As RectangleF = mPaths(currentitem).GetBounds()
                Dim xo As Integer = CType(rct.X, Integer)
                Dim yo As Integer = CType(rct.Y, Integer)
                Dim fixed As Integer = CType(mArray(currentitem, 4), Integer)
                Dim pnt As Point = New Point(0, 0)
                completecurvedtext(xo, yo, fixed, pnt)

            Else
                ButtonBendMinus.Enabled = True
                ButtonBendPlus.Enabled = True
                mArray(currentitem, 13) = 0
            End If

            frmImage.PictureBox1.Refresh()

        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub ButtonBendPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBendPlus.Click

        Try
            op = ""
            Try
                If mOptions(currentitem) = "curved text" Then
                    ' Each press divides the diameter by 1.05 until it is at or below cm. Starting
                    ' from the 5 cm default, 33 presses get there, since 1.05 to the 33rd is about
                    ' 5.003.
                    If CType(frmcurb.TextBoxDiameter.Text, Double) <= cm Then
                        Exit Sub
                    End If
                    frmcurb.TextBoxDiameter.Text = CType(CType(frmcurb.TextBoxDiameter.Text, Double) / 1.05, String)
                    Dim rct As RectangleF = mPaths(currentitem).GetBounds()
                    Dim xo As Integer = CType(rct.X, Integer)
                    Dim yo As Integer = CType(rct.Y, Integer)
                    Dim fixed As Integer = CType(mArray(currentitem, 4), Integer)
                    Dim pnt As Point = New Point(0, 0)
                    completecurvedtext(xo, yo, fixed, pnt)
                    ButtonBendPlus.Enabled = True
                    ButtonBendMinus.Enabled = True
                Else
                    ' The bend limit is a tenth of the straight distance between the path's first
                    ' and last points.
                    Dim pt1 As PointF = mPaths(currentitem).PathPoints(0)
                    Dim pt2 As PointF = mPaths(currentitem).GetLastPoint
                    Dim wd As Integer = CType(Math.Sqrt((pt2.X - pt1.X) * (pt2.X - pt1.X) + (pt2.Y - pt1.Y) * (pt2.Y - pt1.Y)), Integer)
                    ' Bend grows by 4 and Plus is disabled once it reaches the limit. With a
                    ' distance of 200 the limit is 20, so the fifth press from 0 disables it.
                    mArray(currentitem, 13) = mArray(currentitem, 13) + 4
                    If mArray(currentitem, 13) >= wd / 10 Then
                        ButtonBendPlus.Enabled = False
                        ButtonBendMinus.Enabled = True
                    Else
                        ButtonBendPlus.Enabled = True
                        ButtonBendMinus.Enabled = True
                    End If
                End If
            Catch ex As Exception
                Beep()
                ' An error, such as a path with no points, disables Plus on top of the beep.
                ButtonBendPlus.Enabled = False
            End Try

            frmImage.PictureBox1.Refresh()

        Catch ex As Exception
            Beep()

        End Try

    End Sub

    Private Sub ButtonBendMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBendMinus.Click

        Try

            op = ""

            Try
                If mOptions(currentitem) = "curved text" Then
                    ' The diameter grows by 5 percent per press with no upper limit.
                    frmcurb.TextBoxDiameter.Text = CType(CType(frmcurb.TextBoxDiameter.Text, Double) * 1.05, String)
                    Dim rct As RectangleF = mPaths(currentitem).GetBounds()
                    Dim xo As Integer = CType(rct.X, Integer)
                    Dim yo As Integer = CType(rct.Y, Integer)
                    Dim fixed As Integer = CType(mArray(currentitem, 4), Integer)
                    Dim pnt As Point = New Point(0, 0)
                    completecurvedtext(xo, yo, fixed, pnt)
                Else
                    Dim pt1 As PointF = mPaths(currentitem).PathPoints(0)
                    Dim pt2 As PointF = mPaths(currentitem).GetLastPoint
                    Dim wd As Integer = CType(Math.Sqrt((pt2.X - pt1.X) * (pt2.X - pt1.X) + (pt2.Y - pt1.Y) * (pt2.Y - pt1.Y)), Integer)
                    ' The negative side uses a strict comparison. With a distance of 200 the bend
                    ' passes -20 without disabling and disables at -24.
                    mArray(currentitem, 13) = mArray(currentitem, 13) - 4
                    If -mArray(currentitem, 13) > wd / 10 Then
                        ButtonBendMinus.Enabled = False
                        ButtonBendPlus.Enabled = True
                    Else
                        ButtonBendPlus.Enabled = True
                        ButtonBendMinus.Enabled = True
                    End If
                End If
            Catch
                Beep()
            End Try

            frmImage.PictureBox1.Refresh()

        Catch
            Beep()
        End Try

    End Sub

    Private Sub ButtonBringtofront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBringtofront.Click
        Try
            ' The item is moved into slot mCount after the call. Every parallel array entry is
            ' copied there and the old slot is cleared, so nothing refers to it any more.
            mCount_increase()

            ' Copies every column. A per-item value kept in a new array must be moved here too, or
            ' it stays with the emptied slot.
            For i As Integer = 0 To mArray.GetUpperBound(1)
                mArray(mCount, i) = mArray(currentitem, i)
                ' Assigning Nothing sets each cleared element to its type's default value.
                mArray(currentitem, i) = Nothing
            Next
            mPaths(mCount) = mPaths(currentitem)
            mPaths(currentitem) = Nothing
            mImage(mCount) = mImage(currentitem)
            mImage(currentitem) = Nothing
            mRects(mCount) = mRects(currentitem)
            mRects(currentitem) = Nothing
            mColors(mCount) = mColors(currentitem)
            mColors(currentitem) = Nothing
            mOptions(mCount) = mOptions(currentitem)
            mOptions(currentitem) = Nothing
            mText(mCount) = mText(currentitem)
            mText(currentitem) = Nothing
            mRegions(mCount) = mRegions(currentitem)
            mRegions(currentitem) = Nothing
            mFonts(mCount) = mFonts(currentitem)
            mFonts(currentitem) = Nothing
            mImagebackup(mCount) = mImagebackup(currentitem)
            mImagebackup(currentitem) = Nothing
            ' The old slot is marked invalid and the new one valid, and currentitem follows the
            ' item so later button presses edit it in its new place.
            mvalidate(currentitem) = False
            mvalidate(mCount) = True
            currentitem = mCount
            frmImage.PictureBox1.Refresh()


        Catch
        End Try
    End Sub

    Private Sub ButtonRotatePlus_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotatePlus.MouseEnter
        help = ""
        help += vbCrLf
        help += "Specify a rotation angle. "
        Label1.Text = help
    End Sub

    ''' <summary>
    ''' Resizes item it by w and h bitmap pixels and rebuilds its path in the shape column 3
    ''' selects. Images keep their current height-to-width ratio and ignore h: 100x50 with w 4
    ''' becomes 104x52. Results under 11 high or 21 wide are refused, leaving the old path and a
    ''' hidden PanelResize.
    ''' </summary>
    Public Sub movemarkups(ByVal it As Integer, ByVal w As Integer, ByVal h As Integer)
        Try
            frmImage.PanelResize.Visible = False
            Dim rct As RectangleF = mPaths(it).GetBounds()

            If mOptions(it) = "image" Then
                Dim r As Single = rct.Height / rct.Width
                rct.Width = rct.Width + w
                rct.Height = rct.Width * r

            Else
                rct.Width = rct.Width + w
                rct.Height = rct.Height + h
            End If
            If rct.Height < 11 Then Exit Sub
            If rct.Width < 21 Then Exit Sub

            mPaths(it) = Nothing
            mPaths(it) = New Drawing2D.GraphicsPath
            ' Column 3 selects the outline: 0 is a rectangle, 1 an ellipse, 2 a rounded rectangle, the
            ' others the shapes of FormShapes.
            If mArray(it, 3) = 0 Then
                mPaths(it).AddRectangle(rct)
            ElseIf mArray(it, 3) = 1 Then
                mPaths(it).AddEllipse(rct)

            ElseIf mArray(it, 3) = 2 Then

                ' The corner diameter is 20 pixels at 100 dpi and scales with resolution: 60 at
                ' 300 dpi. The four arcs run clockwise from the top-left corner and CloseFigure
                ' joins them with straight edges.
                Dim r As Integer = CType(20 * bmp.HorizontalResolution / 100, Integer)

                mPaths(it).AddArc(New Rectangle(CType(rct.X, Integer), CType(rct.Y, Integer), r, r), 180, 90)
                mPaths(it).AddArc(New Rectangle(CType(rct.X + rct.Width - r, Integer), CType(rct.Y, Integer), r, r), 270, 90)
                mPaths(it).AddArc(New Rectangle(CType(rct.X + rct.Width - r, Integer), CType(rct.Y + rct.Height - r, Integer), r, r), 0, 90)
                mPaths(it).AddArc(New Rectangle(CType(rct.X, Integer), CType(rct.Y + rct.Height - r, Integer), r, r), 90, 90)
                mPaths(it).CloseFigure()
                Application.DoEvents()

            Else
                ' makeshape returns a new path built from the bounds, and it replaces the empty
                ' one created above.
                mPaths(it) = frmShapes.makeshape(mArray(it, 3), rct, 0)
            End If

            Application.DoEvents()
            frmImage.PictureBox1.Refresh()

        Catch
            Beep()
        End Try


    End Sub

    Private Sub ButtonRotatePlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRotatePlus.Click
        Try
            frmRotation = New FormRotation
            frmRotation.Location = frmresize.Location
            frmRotation.TopMost = True
            ' The rotation dialog opens modally at this form's position, showing column 2, the
            ' angle the rotate button cycles.
            frmRotation.TextBoxAngle.Text = CType(mArray(currentitem, 2), String)
            frmRotation.TextBoxAngle.Focus()
            frmRotation.ShowDialog()
        Catch ex As Exception
            Beep()

        End Try
    End Sub

    Private Sub FormResize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' The Delete key removes the current item with the same call as the delete button.
            If e.KeyCode = Keys.Delete Then
                op = ""
                deletecurrentitem(currentitem, False)
            End If
        Catch ex As Exception

            Beep()
        End Try
    End Sub

End Class
