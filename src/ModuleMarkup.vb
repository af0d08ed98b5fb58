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
    Public pathadjustmentframedrawn As Boolean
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

    ''' <summary>
    ''' Moves mCount to the next item slot and empties it, so nothing of an earlier item or map is
    ''' left in it. When the store is full, every array grows by 100 slots; mArray is item-first,
    ''' so it is copied into a new array.
    ''' </summary>
    Public Sub mCount_increase()
        mCount += 1
        If mCount > mvalidate.GetUpperBound(0) Then
            Dim n As Integer = mvalidate.GetUpperBound(0) + 100
            Dim grown(n, mArray.GetUpperBound(1)) As Single
            For i As Integer = 0 To mArray.GetUpperBound(0)
                For j As Integer = 0 To mArray.GetUpperBound(1)
                    grown(i, j) = mArray(i, j)
                Next
            Next
            mArray = grown
            ReDim Preserve mPaths(n)
            ReDim Preserve mColors(n)
            ReDim Preserve mOptions(n)
            ReDim Preserve mFonts(n)
            ReDim Preserve mText(n)
            ReDim Preserve mImage(n)
            ReDim Preserve mImagebackup(n)
            ReDim Preserve mRegions(n)
            ReDim Preserve mRects(n)
            ReDim Preserve mvalidate(n)
        End If
        For j As Integer = 0 To mArray.GetUpperBound(1)
            mArray(mCount, j) = 0
        Next
        mPaths(mCount) = Nothing
        mColors(mCount) = Color.Black
        mOptions(mCount) = ""
        mFonts(mCount) = Nothing
        mText(mCount) = ""
        mImage(mCount) = Nothing
        mImagebackup(mCount) = Nothing
        mRegions(mCount) = Nothing
        mRects(mCount) = Nothing
        mvalidate(mCount) = False
    End Sub

    ''' <summary>
    ''' Takes item out of the markup: it no longer paints, saves or answers a click. The slot stays,
    ''' so the other items keep their indices. quiet is True when the program removes an item of its
    ''' own (undo of cuts, an abandoned text); False, from the tool window, also closes the tool
    ''' windows of the deleted item.
    ''' </summary>
    Public Sub deletecurrentitem(ByVal item As Integer, ByVal quiet As Boolean)
        Try
            mvalidate(item) = False
            ' The paint keeps the region of a skipped item, so it is cleared here.
            mRegions(item) = Nothing
            If quiet = False Then
                frmAdj.Hide()
                frmresize.Hide()
                frmImage.PanelResize.Visible = False
                frmImage.PictureBox1.Cursor = Cursors.Default
            End If
            frmImage.PictureBox1.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Lays the text of frmcurb's box, in its font and colour, along an arc of frmcurb's diameter
    ''' (inches, or cm when cm is 2.54), centred on the aspect angle (0 at the top of the circle,
    ''' clockwise in degrees) and read clockwise unless Counter-clockwise is checked, into mImage
    ''' of currentitem. The image's top-left corner goes to x, y (page pixels). A previouspoint
    ''' other than (0, 0) is the start of a chord line drawn from there to x, y: the angle of that
    ''' line gives the aspect, the text sits on its left side, and the image goes to the line's
    ''' top-left corner. radius is what the item keeps in column 4 (its opacity), kept as it is.
    ''' </summary>
    Public Sub completecurvedtext(ByVal x As Integer, ByVal y As Integer, ByVal radius As Integer, ByVal previouspoint As Point)
        Try
            Dim txt As String = frmcurb.Textbox1.Text
            If txt.Trim = "" Then Exit Sub
            If previouspoint.X <> 0 Or previouspoint.Y <> 0 Then
                ' The chord's direction turned a quarter to the left points from the circle's
                ' centre to the middle of the text.
                Dim aspect As Double = Math.Atan2(y - previouspoint.Y, x - previouspoint.X) * 180 / Math.PI
                frmcurb.TextBoxLocation.Text = Format(CSng(aspect), "0.00")
                x = Math.Min(x, previouspoint.X)
                y = Math.Min(y, previouspoint.Y)
            End If
            Dim dpi As Single = bmp.HorizontalResolution
            Dim r As Single = CDbl(frmcurb.TextBoxDiameter.Text) / cm / 2 * dpi
            Dim aspectangle As Single = CSng(frmcurb.TextBoxLocation.Text)
            Dim counter As Boolean = frmcurb.CheckBoxCounterclock.Checked
            ' Same scale as text items: the font is stored at dpi/100 times its size.
            Dim fnt As New Font(frmcurb.Textbox1.Font.Name, frmcurb.Textbox1.Font.Size * dpi / 100, frmcurb.Textbox1.Font.Style)
            Dim sf As StringFormat = StringFormat.GenericTypographic
            Dim measure As New Bitmap(1, 1)
            Dim gm As Graphics = Graphics.FromImage(measure)
            Dim widths(txt.Length - 1) As Single
            Dim total As Single = 0
            For i As Integer = 0 To txt.Length - 1
                widths(i) = gm.MeasureString(txt.Substring(i, 1), fnt, 10000, sf).Width
                ' The typographic format measures a space as nothing; half an n stands for it.
                If txt.Substring(i, 1) = " " Then widths(i) = gm.MeasureString("n", fnt, 10000, sf).Width / 2
                total += widths(i)
            Next
            Dim th As Single = fnt.GetHeight(gm)
            gm.Dispose()
            measure.Dispose()
            ' Angle of each character's middle along the circle. Clockwise text is centred on the
            ' aspect angle and bulges that way; counter-clockwise text is centred opposite, runs the
            ' other way and stands inside the circle, so it bends the other way and still reads
            ' upright.
            Dim angles(txt.Length - 1) As Single
            Dim dir As Single = If(counter, -1, 1)
            Dim centre As Single = aspectangle + If(counter, 180, 0)
            Dim run As Single = -total / 2
            For i As Integer = 0 To txt.Length - 1
                angles(i) = centre + dir * CSng((run + widths(i) / 2) / r * 180 / Math.PI)
                run += widths(i)
            Next
            ' Each glyph stands on the circle, its top outward; counter-clockwise glyphs are turned
            ' about so that they hang inside it.
            Dim placements As New List(Of Drawing2D.Matrix)
            Dim bounds As RectangleF = RectangleF.Empty
            For i As Integer = 0 To txt.Length - 1
                Dim m As New Drawing2D.Matrix
                m.Rotate(angles(i))
                m.Translate(0, -r)
                If counter Then m.Rotate(180)
                m.Translate(-widths(i) / 2, -th)
                Dim corners() As PointF = {New PointF(0, 0), New PointF(widths(i), 0), New PointF(widths(i), th), New PointF(0, th)}
                m.TransformPoints(corners)
                For Each c As PointF In corners
                    If bounds.IsEmpty Then
                        bounds = New RectangleF(c.X, c.Y, 0.01, 0.01)
                    Else
                        bounds = RectangleF.Union(bounds, New RectangleF(c.X, c.Y, 0.01, 0.01))
                    End If
                Next
                placements.Add(m)
            Next
            Dim img As New Bitmap(CInt(Math.Ceiling(bounds.Width)) + 2, CInt(Math.Ceiling(bounds.Height)) + 2)
            Dim g As Graphics = Graphics.FromImage(img)
            g.Clear(Color.Transparent)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Dim brush As New SolidBrush(frmcurb.Textbox1.ForeColor)
            For i As Integer = 0 To txt.Length - 1
                g.ResetTransform()
                g.TranslateTransform(1 - bounds.X, 1 - bounds.Y)
                g.MultiplyTransform(placements(i))
                g.DrawString(txt.Substring(i, 1), fnt, brush, 0, 0, sf)
            Next
            g.Dispose()
            brush.Dispose()

            mImage(currentitem) = img
            mPaths(currentitem) = New GraphicsPath
            mPaths(currentitem).AddRectangle(New Rectangle(x, y, img.Width, img.Height))
            mOptions(currentitem) = "curved text"
            mText(currentitem) = txt
            mFonts(currentitem) = frmcurb.Textbox1.Font
            mColors(currentitem) = frmcurb.Textbox1.ForeColor
            mArray(currentitem, 4) = radius
            mArray(currentitem, 10) = CSng(frmcurb.TextBoxDiameter.Text)
            mArray(currentitem, 11) = aspectangle
            mArray(currentitem, 12) = If(counter, 1, 0)
            mvalidate(currentitem) = True
            frmresize.imagesize = img.Size
            frmImage.PictureBox1.Refresh()
        Catch ex As Exception
            Beep()
        End Try
    End Sub

End Module
