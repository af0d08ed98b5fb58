''' <summary>
''' Sets the rotation angle of the current item, held in column 2 of the shared mArray row
''' CurrentItem. The angle box accepts only digits, signs, separators and backspace. OK converts the
''' typed text into an angle from 0 up to, but not including, 360 and stores it. The plus and minus
''' buttons step the angle by one degree. After each change, frmImage.PictureBox1 is repainted so
''' the drawing shows the new angle.
''' </summary>
Public Class FormRotation
    Private Sub TextBoxAngle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAngle.KeyPress
        Try

            Dim key As String
            ' Backspace returns before the filter so the user can still delete characters.
            If e.KeyChar = Convert.ToChar(Keys.Back) Then Exit Sub
            key = e.KeyChar

            If Not IsNumeric(key) Then
                If key = "." Or key = "," Or key = "-" Or key = "+" Then

                Else
                    ' Any other non-digit key is marked handled and never reaches the box.
                    e.Handled = True
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Dim Scratch As String = Mapdraw8.frmRotation.TextBoxAngle.Text
        ' A decimal comma, which the key filter lets through, reads as a point.
        Scratch = Scratch.Trim().Replace(",", ".")
        ' Val reads only the leading number, so "1.5.2" gives 1.5 and a lone sign gives 0, which
        ' stores 0.
        If Scratch = "" Then
            Me.Close()
        ElseIf Val(Scratch) = 0 Or Val(Scratch) = 360 Then
            mArray(CurrentItem, 2) = 0
        ElseIf Val(Scratch) > 0 And Val(Scratch) < 360 Then
            mArray(CurrentItem, 2) = Val(Scratch)
        ElseIf Val(Scratch) < 0 And Val(Scratch) > -360 Then
            ' Negative angles above -360 become their clockwise equivalent, so -90 is stored as
            ' 270.
            mArray(CurrentItem, 2) = 360 + Val(Scratch)
        Else
            ' Anything at -360 and below or above 360 resets the angle to 0.
            mArray(CurrentItem, 2) = 0
        End If

        frmImage.PictureBox1.Refresh()
        Me.Close()
    End Sub


    Private Sub ButtonPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlus.Click
        Try

            ' A nonzero column 16 blocks stepping. Stepping does not wrap the angle, so repeated
            ' presses can take it above 360 or below 0.
            If mArray(CurrentItem, 16) <> 0 Then Exit Sub

            mArray(CurrentItem, 2) = mArray(CurrentItem, 2) + 1
            frmImage.PictureBox1.Refresh()

        Catch ex As Exception

        End Try

    End Sub


    Private Sub ButtonMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinus.Click
        Try

            If mArray(CurrentItem, 16) <> 0 Then Exit Sub

            mArray(CurrentItem, 2) = mArray(CurrentItem, 2) - 1
            frmImage.PictureBox1.Refresh()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub FormRotation_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub FormRotation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The background colour comes from the shared wincolor value.
        Me.BackColor = wincolor
    End Sub


    Private Sub TextBoxAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxAngle.TextChanged

    End Sub
End Class
