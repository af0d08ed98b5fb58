Imports System.Drawing.Drawing2D

''' <summary>
''' The markup of the map edit window: the full-page map, and the store of drawn items (index 1 to
''' mCount) that PictureBox1_Paint shows and savemarkup burns into the page.
''' </summary>
Public Module ModuleMarkup

    ''' <summary>
    ''' The full-page map, a copy of it for saving, the graphics on the page and on the thumbnail.
    ''' </summary>
    Public bmp As Bitmap
    Public bmp3 As Bitmap
    Public gt As Graphics
    Public gpb As Graphics
    ''' <summary>
    ''' Page pixels per thumbnail pixel.
    ''' </summary>
    Public ratiox As Single = 1
    Public ratioy As Single = 1

    ' The item store; the arrays grow together in mCount_increase.
    Public mArray(100, 20) As Single
    Public mPaths(100) As GraphicsPath
    Public mColors(100) As Color
    Public mOptions(100) As String
    Public mFonts(100) As Font
    Public mText(100) As String
    Public mImage(100) As Bitmap
    Public mImagebackup(100) As Bitmap
    Public mRegions(100) As Region
    Public mRects(100) As RectangleF
    Public mvalidate(100) As Boolean
    Public mCount As Integer
    Public currentitem As Integer

    Public newinsert As Integer
    Public activeframe As Boolean
    Public showredmessage As Boolean = True
    Public pathadjustmentfranedrawn As Boolean
    Public multilinetext As Boolean
    ''' <summary>
    ''' The Draw menu's tool in use: "" when none.
    ''' </summary>
    Public operationtype As String = ""
    ''' <summary>
    ''' The clicks of a line or path under way, in thumbnail pixels.
    ''' </summary>
    Public linepath As New GraphicsPath
    Public LineThickness As Single = 3
    Public wincolor As Color = Color.FromKnownColor(KnownColor.Control)
    ''' <summary>
    ''' The unit of the curved text diameter: 1 for inches, 2.54 for centimetres.
    ''' </summary>
    Public cm As Single = 1
    Public chordlength As Single
    Public screenwidth As Integer = Screen.PrimaryScreen.Bounds.Width

End Module
