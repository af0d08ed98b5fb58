' TEMPORARY: replaced by the real code of issue 6 (draw menu and markup store).
Public Class FormShapes
    Inherits Form
End Class
Partial Module ModuleMarkup
    Sub mCount_increase() : End Sub
    Sub deletecurrentitem(a, b) : End Sub
    Sub completecurvedtext(a, b, c, d) : End Sub
End Module
