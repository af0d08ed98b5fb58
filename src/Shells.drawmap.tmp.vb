' TEMPORARY: replaced by the real code of issue 3 (drawmap) and FormInput.
Public Class FormInput
    Inherits Form
End Class
Partial Class Form1
    Sub drawmap(a, b, c, d) : End Sub
End Class
Partial Module ModuleMain
    Sub feetconversion() : End Sub
End Module
