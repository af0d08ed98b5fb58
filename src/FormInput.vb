''' <summary>
''' The one-value input dialog: the caller sets Label1 and TextBox1, shows it with ShowDialog and
''' reads TextBox1 when the result is OK. OK and Cancel close it through their DialogResult.
''' </summary>
Public Class FormInput

    ''' <summary>
    ''' The value is selected on each showing, so typing replaces it.
    ''' </summary>
    Private Sub FormInput_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBox1.SelectAll()
        TextBox1.Focus()
    End Sub
End Class
