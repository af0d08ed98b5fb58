' STAND-IN for the O2S.Image2PDF library (not to be had here): only the members that
' FormImage.savefile uses. It writes a one-page PDF of the image, handed on to PDFsharp.
Imports System.Drawing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace O2S.Image2PDF

    Public Class ImageConversionOptions
        ' Page size in points; 0 takes the image size at its resolution.
        Public Property PageWidth As Single
        Public Property PageHeight As Single
    End Class

    Public Class DocumentInformation
        Public Property Creator As String = ""
    End Class

    Public Class PDFDocument
        Implements IDisposable

        Private ReadOnly doc As PdfSharp.Pdf.PdfDocument
        Private ReadOnly pageimage As MemoryStream

        Public Property DocumentInformation As New DocumentInformation

        Private Sub New(image As Bitmap, options As ImageConversionOptions)
            pageimage = New MemoryStream()
            image.Save(pageimage, Imaging.ImageFormat.Png)
            pageimage.Position = 0
            doc = New PdfSharp.Pdf.PdfDocument()
            Dim page As PdfPage = doc.AddPage()
            Dim pw As Double = options.PageWidth, ph As Double = options.PageHeight
            If pw <= 0 Then pw = image.Width / image.HorizontalResolution * 72
            If ph <= 0 Then ph = image.Height / image.VerticalResolution * 72
            page.Width = XUnit.FromPoint(pw)
            page.Height = XUnit.FromPoint(ph)
            Using gfx As XGraphics = XGraphics.FromPdfPage(page), ximg As XImage = XImage.FromStream(pageimage)
                gfx.DrawImage(ximg, 0, 0, pw, ph)
            End Using
        End Sub

        Public Shared Function CreateFromImage(image As Bitmap, options As ImageConversionOptions) As PDFDocument
            Return New PDFDocument(image, options)
        End Function

        Public Sub Save(path As String)
            doc.Info.Creator = DocumentInformation.Creator
            doc.Save(path)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            doc.Dispose()
            pageimage.Dispose()
        End Sub

    End Class

End Namespace
