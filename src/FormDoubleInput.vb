''' <summary>
''' Two-value dialog of the Calc tools. The caller reads TextBox1 and TextBox2 only when Tag is not
''' empty, which OK sets and Cancel clears.
''' </summary>
Public Class FormDoubleInput

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Me.Tag = "OK"
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.Tag = ""
        Me.Close()
    End Sub
End Class
