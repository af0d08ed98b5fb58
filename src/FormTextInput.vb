' Runs a dialog that enters or edits one text item held in shared per-item arrays indexed by
' currentitem. Loading sets the single-line or multiline layout. When ButtonOK is visible, loading
' also reads that item's font size and text; otherwise it shows MainFont in black. The font, color
' and paste buttons change only the text box and MainFont. ButtonOK then commits the text,
' alignment, bounding path, scaled font and color, and closes. Every close clears operationtype
' and restores the picture box cursor.
Option Explicit On

Imports System.Drawing.Drawing2D

Public Class FormTextInput

    Dim oldfontsize As Single
    Dim oldtext As String
    Public textrotation As Single = 0.0

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler fires on every close, whether after a commit or a cancel, so shared state is
    ''' always reset.
    ''' </summary>
    Private Sub FormTextInput_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        operationtype = ""
        frmImage.PictureBox1.Cursor = Cursors.Default
    End Sub

    Private Sub FormTextInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This repeats the checkbox handler's layout but leaves AcceptButton and the alignment
            ' controls as designed.
            If CheckBoxMultiline.Checked = True Then
                TextBox1.Multiline = True
                TextBox1.WordWrap = False
                TextBox1.Height = 80
                multilinetext = True
            Else
                TextBox1.Multiline = False
                TextBox1.WordWrap = True
                TextBox1.Height = 30
                multilinetext = False
            End If
            ' ButtonOK's visibility chooses the mode: visible reads the current item's font size
            ' and text, hidden starts from MainFont in black.
            If ButtonOK.Visible = True Then
                oldfontsize = mFonts(currentitem).Size
                oldtext = mText(currentitem)
            Else
                TextBox1.Font = MainFont
                TextBox1.ForeColor = Color.Black
            End If
            Me.BackColor = wincolor
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub CheckBoxMultiline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMultiline.CheckedChanged
        If CheckBoxMultiline.Checked = True Then
            TextBox1.Multiline = True
            TextBox1.WordWrap = False
            TextBox1.Height = 80
            Me.AcceptButton = Nothing
            multilinetext = True
            RadioButtonAlignmentLeft.Enabled = True
            RadioButtonAlignmentCenter.Enabled = True
            RadioButtonAlignmentRight.Enabled = True
            LabelAlignment.Enabled = True
        Else
            ' Each CRLF becomes a space, so "a" CRLF "b" turns into "a b" and still fits one line.
            If TextBox1.Text.IndexOf(vbCrLf) <> -1 Then
                TextBox1.Text = TextBox1.Text.Replace(vbCrLf, " ")
            End If
            TextBox1.Multiline = False
            TextBox1.WordWrap = True
            TextBox1.Height = 30
            ' Enter commits only in single-line mode; with multiline, AcceptButton is Nothing, so
            ' Enter inserts a line break.
            Me.AcceptButton = ButtonOK
            multilinetext = False
            RadioButtonAlignmentLeft.Enabled = False
            RadioButtonAlignmentCenter.Enabled = False
            RadioButtonAlignmentRight.Enabled = False
            LabelAlignment.Enabled = False
        End If
        TextBox1.Focus()
    End Sub

    Private Sub ButtonFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFont.Click
        Try
            ' A failure while presetting the dialog is ignored, so the dialog still opens.
            frmImage.FontDialog1.Font = MainFont
        Catch ex As Exception
        End Try
        If frmImage.FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Font = frmImage.FontDialog1.Font
            MainFont = frmImage.FontDialog1.Font
        End If
        TextBox1.Focus()
    End Sub

    Private Sub ButtonOptionsFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmImage.FontDialog1.Font = MainFont
        Catch ex As Exception
        End Try
        Try
            If frmImage.FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The new font keeps only the chosen name, size and style.
                MainFont = New Drawing.Font(frmImage.FontDialog1.Font.Name, frmImage.FontDialog1.Font.Size, frmImage.FontDialog1.Font.Style)
                TextBox1.Font = MainFont
            End If
            TextBox1.Focus()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try

            ' Blank text returns before any array is touched, which keeps the form open.
            If TextBox1.Text = "" Then
                MessageBox.Show("Text cannot be blank.", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            mText(currentitem) = TextBox1.Text
            ' Column 16 holds the alignment: 1 is center, 2 is right, and 0 is left, which is also
            ' the default.
            If frmtextinput.RadioButtonAlignmentCenter.Checked Then
                mArray(currentitem, 16) = 1
            ElseIf frmtextinput.RadioButtonAlignmentRight.Checked Then
                mArray(currentitem, 16) = 2
            Else
                mArray(currentitem, 16) = 0
            End If

            Dim grfont As Font = TextBox1.Font

            ' The old bounds are read before the path is replaced, so the new rectangle keeps the
            ' item's top-left corner.
            Dim rctf1 As RectangleF = mPaths(currentitem).GetBounds
            Dim onelinetextsize = gpb.MeasureString(mText(currentitem), grfont)


            mPaths(currentitem) = New GraphicsPath
            ' With a 300 dpi bitmap the factor is 3, so text measured as 50 by 20 gets a 150 by 60
            ' rectangle.
            Dim conversion As Single = bmp.HorizontalResolution / 100
            Dim rect As Rectangle

            rect = New Rectangle(rctf1.X, rctf1.Y, CInt(onelinetextsize.Width * conversion), CInt(onelinetextsize.Height * conversion))
            mPaths(currentitem).AddRectangle(rect)

            ' The font size is scaled by the same factor, so 12 points at 300 dpi is stored as 36.
            mFonts(currentitem) = New Drawing.Font(grfont.Name, grfont.Size * bmp.HorizontalResolution / 100, grfont.Style)

            mColors(currentitem) = TextBox1.ForeColor

            Me.Close()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.ForeColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub ButtonPaste_Click(sender As Object, e As EventArgs) Handles ButtonPaste.Click
        Try
            Dim text As String = CStr(frmImage.ListBoxCourseLabels.SelectedItem)
            ' Only one leading asterisk is stripped, so "*Lap 3" becomes "Lap 3".
            If text.StartsWith("*") Then
                text = text.Substring(1, text.Length - 1)
            End If
            ' Any failure, such as having no selected item, is swallowed and leaves the text
            ' unchanged.
            Me.TextBox1.Text = text
        Catch ex As Exception
        End Try
    End Sub

End Class
