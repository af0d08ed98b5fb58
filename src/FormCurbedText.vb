''' <summary>
''' Dialog for entering and styling curved text that is drawn onto the picture in frmImage. The load
''' handler fills defaults from shared state (MainFont, the unit value cm, wincolor). The plus and
''' minus buttons step the diameter and location boxes. OK passes the chosen path's position and
''' radius to completecurvedtext. Closing the form refreshes the picture box and clears
''' operationtype, so a new operation can start.
''' </summary>
Public Class FormCurbedText
  Private Sub ButtonTextOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTextOK.Click
    ' Blank or whitespace-only text is refused with a beep, and focus goes back to the box before
    ' any drawing happens.
    If Textbox1.Text.Trim = "" Then
      Beep()
      Textbox1.Focus()
      Exit Sub
    End If
    ' The start point is the top-left corner of the bounds of the path at currentitem. Implicit
    ' conversion rounds the Single coordinates to Integer, so 10.6 becomes 11.
    Dim mybounds As System.Drawing.RectangleF = mPaths(currentitem).GetBounds
    Dim x As Integer = mybounds.X
    Dim y As Integer = mybounds.Y
    ' The radius comes from column 4 of the row for currentitem in mArray.
    Dim radius As Integer = mArray(currentitem, 4)
    Dim previouspoint As New Point(0, 0)
    completecurvedtext(x, y, radius, previouspoint)
  End Sub

  Private Sub ButtonFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFont.Click
    Try
      ' The Try keeps the dialog's previous font if copying the textbox font fails.
      frmImage.FontDialog1.Font = Textbox1.Font
    Catch ex As Exception

    End Try
    If frmImage.FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
      Textbox1.Font = frmImage.FontDialog1.Font
      ' Storing the font in MainFont lets the next load of this form start with it.
      MainFont = frmImage.FontDialog1.Font
    End If
  End Sub

  Private Sub ButtonColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonColor.Click
    If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
      Textbox1.ForeColor = ColorDialog1.Color
    End If
  End Sub

  Private Sub FormCurbedText_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
    ' Clearing operationtype and the cursor ends the curved-text mode in frmImage.
    operationtype = ""
    frmImage.PictureBox1.Cursor = Cursors.Default
  End Sub

  Private Sub FormCurbedText_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
    frmImage.PictureBox1.Refresh()
  End Sub

  Private Sub FormCurbedText_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    Try
      Textbox1.Font = MainFont
      Dim str As String = "Insert text. Draw a line at the angle of"
      str &= vbCrLf & "the curve chord. Then drag the object "
      str &= vbCrLf & "into place. Adjust the curvature."
      LabelInstructions.Text = str
      ' Defaults are set only when frmcurb's diameter box is empty. If cm equals 2.54 the default
      ' is 12 in centimetres, otherwise 5.
      If frmcurb.TextBoxDiameter.Text = "" Then
        If cm = 2.54 Then
          LabelDiameter.Text = "Diameter (cm)"
          TextBoxDiameter.Text = 12
        Else
          LabelDiameter.Text = "Diamter (Inches)"
          TextBoxDiameter.Text = 5
        End If
      End If
      ' chordlength starts at 0 each time the form loads.
      chordlength = 0
      BackColor = wincolor
    Catch ex As Exception

    End Try
  End Sub

  Private Sub ButtonDiameterMinus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDiameterMinus.Click
    Try
      ' Each click divides by 1.05, so 5 becomes 4.76. Text that is not a number raises an
      ' exception, which is ignored and leaves the box unchanged.
      TextBoxDiameter.Text = Format(CDbl(TextBoxDiameter.Text) / 1.05, "0.00")
    Catch ex As Exception

    End Try
  End Sub

  Private Sub ButtonDiameterPlus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDiameterPlus.Click
    Try
      TextBoxDiameter.Text = Format(CDbl(TextBoxDiameter.Text) * 1.05, "0.00")
    Catch ex As Exception

    End Try
  End Sub

  Private Sub ButtonLocationMinus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLocationMinus.Click
    Try
      Dim current As Single = CSng(TextBoxLocation.Text)
      ' Wraps the angle into 0–360 before stepping, then back into the range -180 to 180. For
      ' example, -170 becomes 190, then 185, then -175.
      If current < 0 Then current = 360 + current
      current = current - 5
      If current > 180 Then current = current - 360
      TextBoxLocation.Text = Format(current, "0.00")
    Catch ex As Exception

    End Try
  End Sub

  Private Sub ButtonLocationPlus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLocationPlus.Click
    Try
      Dim current As Single = CSng(TextBoxLocation.Text)
      ' Same wrap as the minus button: 178 becomes 183, then -177.
      If current < 0 Then current = 360 + current
      current = current + 5
      If current > 180 Then current = current - 360
      TextBoxLocation.Text = Format(current, "0.00")
    Catch ex As Exception

    End Try
  End Sub

  Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonHelp.Click
    Dim strings As String = "1. Draw a line at the angle of the curve's chord " & _
    "(the imaginary line connecting straight the two ends of the curve). "
    strings &= "The curve will drawn on the left side of the drawn line;  " & _
    "so, draw the line clockwise or counterclockwise for the correct orientation of the curve. "
    strings &= vbCrLf & vbCrLf & "2. Click on the drawn curve object.  " & _
    "The 'Make changes' window will appear. Drag the curve object into place."
    strings &= vbCrLf & vbCrLf & "3. Adjust the curvature of the curve with 'Bend' options.  " & _
    "Optionally adjust the angle with the Rotation options. "
    strings &= vbCrLf & vbCrLf & "Press on the 'Flip' button to change the orientation" & _
    " of the text (clockwise, counterclockwise)."
    MessageBox.Show(strings, "Help", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  Private Sub ButtonPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPaste.Click
    Try
      ' Copies the selected course label into the textbox. If this fails, the error is ignored.
      Textbox1.Text = frmImage.ListBoxCourseLabels.SelectedItem
    Catch ex As Exception

    End Try
  End Sub

End Class
