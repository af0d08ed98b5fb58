' TEMPORARY: replaced by the real code of issue 5 (map edit window) and the PDF stand-in.
Public Class FormSections
    Inherits Form
    Public TextBox1 As New TextBox, Label1 As New Label, ColorDialog1 As New ColorDialog
    Public ButtonColor, ButtonPaste As New Button
    Public CheckBoxHideLabel, CheckBoxInOutReversed, CheckBoxSmallFont As New CheckBox
End Class
Namespace Global.O2S.Image2PDF
    Public Class ImageConversionOptions
        Public PageWidth, PageHeight As Single
    End Class
    Public Class PDFDocument
        Public DocumentInformation As Object
        Shared Function CreateFromImage(b As Bitmap, o As ImageConversionOptions) As PDFDocument
            Return Nothing
        End Function
        Sub Save(p As String) : End Sub
        Sub Dispose() : End Sub
    End Class
End Namespace
Partial Class FormImage
    Sub returntodatawindow() : End Sub
End Class
