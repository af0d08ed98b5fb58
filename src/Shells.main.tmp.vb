' TEMPORARY: replaced by the real code of issue 4 (main window).
Public Class FormDoubleInput
    Inherits Form
    Public TextBox1, TextBox2 As New TextBox, Label1, Label2 As New Label
End Class
Partial Class Form1
    Sub docut() : End Sub
    Sub register() : End Sub
End Class
