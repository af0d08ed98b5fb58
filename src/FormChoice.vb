''' <summary>
''' Records which of three buttons closed the dialog as a string in Tag, "1" to "3", with "0" set on
''' load meaning the window closed some other way.
''' </summary>
Public Class FormChoice
    Private Sub FormChoice_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Tag = "0"
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Tag = "3"
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Tag = "2"
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Tag = "1"
        Me.Close()
    End Sub
End Class
