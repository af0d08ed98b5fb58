Imports System.Reflection

''' <summary>
''' The Draw menu of the map window and the editing of drawn items (issue 6), through FormImage's
''' menu items and PictureBox1's mouse events as Windows Forms raises them.
''' </summary>
Public Class MarkupTests
    Implements IDisposable

    Private ReadOnly main As Form1
    Private ReadOnly pb As PictureBox

    ''' <summary>
    ''' The map window as Form1.realize opens it after drawmap: a white page of bmpsize at 300 dpi
    ''' and a thumbnail of w x h (ratio 3).
    ''' </summary>
    Public Sub New()
        main = OpenMainWindow()
        bmp = New Bitmap(bmpsize.Width, bmpsize.Height)
        bmp.SetResolution(300, 300)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
        End Using
        mCount = 0
        operationtype = ""
        frmImage = New FormImage
        frmImage.Show()
        Application.DoEvents()
        pb = frmImage.PictureBox1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim open As New List(Of Form)
        For Each f As Form In Application.OpenForms
            open.Add(f)
        Next
        For Each f As Form In open
            If f IsNot main Then f.Hide()
        Next
        main.Hide()
    End Sub

    Private Sub Raise(ByVal name As String, ByVal args As EventArgs, Optional ByVal target As Control = Nothing)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(If(target, pb), New Object() {args})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A press at (x1, y1), a move to (x2, y2), the click and the release there, in thumbnail
    ''' pixels, in the order Windows Forms raises them.
    ''' </summary>
    Private Sub Drag(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Raise("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, y1, 0))
        Raise("OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, y2, 0))
        Raise("OnClick", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
        Raise("OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, y2, 0))
    End Sub

    Private Sub ClickAt(ByVal x As Integer, ByVal y As Integer)
        Drag(x, y, x, y)
    End Sub

    Private Function Bounds(ByVal i As Integer) As RectangleF
        Return mPaths(i).GetBounds
    End Function

    ''' <summary>
    ''' Burns the markup into a copy of the page (bmp3), as Save map image and Print do.
    ''' </summary>
    Private Sub Burn()
        bmp3 = New Bitmap(bmp)
        gt = Graphics.FromImage(bmp3)
        frmImage.savemarkup()
    End Sub

    ''' <summary>
    ''' The map window's picture box as its Paint draws it over a white background.
    ''' </summary>
    Private Function Painted() As Bitmap
        Dim shot As New Bitmap(pb.Width, pb.Height)
        Using g As Graphics = Graphics.FromImage(shot)
            g.Clear(Color.White)
            Raise("OnPaint", New PaintEventArgs(g, pb.ClientRectangle))
        End Using
        Return shot
    End Function

    Private Sub DrawShape(ByVal kind As String, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Answering(Sub(f) CType(f.Controls(kind), Button).PerformClick(), AddressOf frmImage.ShapesToolStripMenuItem.PerformClick, "FormShapes")
        Drag(x1, y1, x2, y2)
    End Sub

    <Fact>
    Public Sub ShapeIsDraggedOutWithTheChosenKind()
        DrawShape("ButtonEllipse", 30, 40, 90, 100)
        Assert.Equal(1, mCount)
        Assert.Equal("outline", mOptions(1))
        Assert.Equal(1.0!, mArray(1, 3))
        Assert.Equal(New RectangleF(90, 120, 180, 180), Bounds(1))
        ' The tool ends with its item.
        Assert.Equal("", operationtype)
    End Sub

    <Fact>
    Public Sub LineIsTwoClicksConfirmed()
        frmImage.LineToolStripMenuItem.PerformClick()
        ClickAt(10, 20)
        ClickAt(60, 20)
        Assert.True(frmConfirmation.Visible)
        frmConfirmation.ButtonConfirmOK.PerformClick()
        Assert.Equal("line", mOptions(1))
        Assert.Equal(New PointF(30, 60), mPaths(1).PathPoints(0))
        Assert.Equal(New PointF(180, 60), mPaths(1).GetLastPoint)
        ClickAt(35, 21)
        Assert.Equal(1, currentitem)
        Assert.True(frmresize.Visible)
        ' Bent the other way, the arc still joins both ends of the line, on the page and on screen.
        For i As Integer = 1 To 4
            frmresize.ButtonBendMinus.PerformClick()
        Next
        Burn()
        Assert.True(bmp3.GetPixel(31, 60).R < 128 And bmp3.GetPixel(179, 60).R < 128)
        Using shot As Bitmap = Painted()
            Assert.True(shot.GetPixel(10, 20).R < 128 And shot.GetPixel(60, 20).R < 128)
        End Using
    End Sub

    <Fact>
    Public Sub PathIsClicksClosedByClose()
        frmImage.PathToolStripMenuItem.PerformClick()
        ClickAt(10, 10)
        ClickAt(50, 10)
        ClickAt(50, 50)
        frmConfirmation.ButtonConfirmClose.PerformClick()
        Assert.Equal("path", mOptions(1))
        Assert.Equal(3, mPaths(1).PointCount)
        Assert.Equal(1.0!, mArray(1, 15))
    End Sub

    <Fact>
    Public Sub TextIsPlacedAndFilledByTheTextWindow()
        frmImage.TextToolStripMenuItem.PerformClick()
        Answering(Sub(f)
                      frmtextinput.TextBox1.Text = "Lot 7"
                      frmtextinput.ButtonOK.PerformClick()
                  End Sub, Sub() ClickAt(50, 60), "FormTextInput")
        Assert.Equal("text", mOptions(1))
        Assert.Equal("Lot 7", mText(1))
        Assert.Equal(150.0!, Bounds(1).X)
        Assert.Equal(180.0!, Bounds(1).Y)
        Assert.True(Bounds(1).Width > 10)
        ' Edited from the tool window when another item was drawn after it: the text keeps its
        ' place and the last item stays.
        DrawShape("ButtonRectangle", 100, 100, 160, 160)
        ClickAt(52, 62)
        Answering(Sub(f)
                      frmtextinput.TextBox1.Text = "Lot 8"
                      frmtextinput.ButtonOK.PerformClick()
                  End Sub, AddressOf frmresize.ButtonText.PerformClick, "FormTextInput")
        Assert.Equal("Lot 8", mText(1))
        Assert.Equal(150.0!, Bounds(1).X)
        Assert.Equal(New RectangleF(300, 300, 180, 180), Bounds(2))
        ' Height minus makes the text smaller down to the smallest font, and no further.
        For i As Integer = 1 To 40
            frmresize.ButtonHeightMinus.PerformClick()
        Next
        Assert.True(mFonts(1).Size > 0)
    End Sub

    <Fact>
    Public Sub CurvedTextFollowsTheChordAndBends()
        frmImage.CurvedTextToolStripMenuItem.PerformClick()
        frmcurb.Textbox1.Text = "CURVED TEXT"
        Drag(20, 100, 120, 100)
        Assert.Equal("curved text", mOptions(1))
        Assert.NotNull(mImage(1))
        Assert.Equal(60.0!, Bounds(1).X)
        ' Bend (plus) tightens the arc: a new picture of the text.
        ClickAt(25, 102)
        Assert.Equal(1, currentitem)
        Dim before As Size = mImage(1).Size
        frmresize.ButtonBendPlus.PerformClick()
        Assert.NotEqual(before, mImage(1).Size)
    End Sub

    <Fact>
    Public Sub ImageFileIsPlacedByAClick()
        ' The image dialog opens where the program's other dialogs open (see TempFile).
        Dim file As String = TempFile(".png")
        frmImage.OpenFileDialog1.InitialDirectory = initdirimage
        Using b As New Bitmap(90, 60)
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        ' Mono's file dialog: type the name into its file name box and press Open.
        Answering(Sub(f)
                      For Each c As Control In f.Controls
                          If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = file
                      Next
                      Click("Open")(f)
                  End Sub, AddressOf frmImage.ImageToolStripMenuItem.PerformClick, "DialogForm")
        ClickAt(100, 100)
        Assert.Equal("image", mOptions(1))
        Assert.Equal(New RectangleF(300, 300, 90, 60), Bounds(1))
        ' White background off again keeps a turn made before or while it was on.
        ClickAt(110, 110)
        frmresize.ButtonWhite.PerformClick()
        frmresize.ButtonWhite.PerformClick()
        frmresize.ButtonRotate_Dash.PerformClick()
        frmresize.ButtonWhite.PerformClick()
        frmresize.ButtonWhite.PerformClick()
        Assert.Equal(New Size(60, 90), mImage(1).Size)
        frmresize.ButtonWhite.PerformClick()
        frmresize.ButtonRotate_Dash.PerformClick()
        frmresize.ButtonWhite.PerformClick()
        Assert.Equal(New Size(90, 60), mImage(1).Size)
    End Sub

    <Fact>
    Public Sub HighlightAndEraseAreDragged()
        frmImage.HighlightToolStripMenuItem.PerformClick()
        Drag(10, 10, 40, 20)
        frmImage.EraseToolStripMenuItem.PerformClick()
        Drag(50, 50, 70, 80)
        Assert.Equal("highlight", mOptions(1))
        Assert.Equal(Color.Yellow, mColors(1))
        Assert.Equal("redact", mOptions(2))
        Assert.Equal(Color.White, mColors(2))
        Assert.Equal(New RectangleF(150, 150, 60, 90), Bounds(2))
        ' The highlight shows yellow over the white page when it is burned in.
        Burn()
        Assert.Equal(Color.Yellow.ToArgb, bmp3.GetPixel(75, 45).ToArgb)
    End Sub

    <Fact>
    Public Sub CutPieceMovesAndUndoCutsRestores()
        Using g As Graphics = Graphics.FromImage(bmp)
            g.FillRectangle(Brushes.Black, 300, 300, 60, 60)
        End Using
        frmImage.CutToolStripMenuItem.PerformClick()
        Drag(90, 90, 130, 130)
        Assert.Equal("redact", mOptions(1))
        Assert.Equal("image", mOptions(2))
        Assert.Equal(Color.Black.ToArgb, mImage(2).GetPixel(40, 40).ToArgb)
        ' Drag the piece 50 to the right; the hole stays.
        Raise("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 110, 110, 0))
        Raise("OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 160, 110, 0))
        Raise("OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 160, 110, 0))
        Assert.Equal(420.0!, Bounds(2).X)
        Assert.Equal(270.0!, Bounds(1).X)
        frmImage.UndoCutToolStripMenuItem.PerformClick()
        Assert.False(mvalidate(1))
        Assert.False(mvalidate(2))
    End Sub

    <Fact>
    Public Sub ClickSelectsAndToolWindowChangesTheItem()
        DrawShape("ButtonRectangle", 30, 30, 90, 90)
        ClickAt(30, 60)
        Assert.Equal(1, currentitem)
        Assert.True(frmresize.Visible)
        ' A shape takes both width buttons.
        Assert.True(frmresize.ButtonWidthPlus.Visible)
        Assert.True(frmresize.ButtonWidthMinus.Visible)
        frmresize.ButtonFill.PerformClick()
        frmresize.ButtonOpacity.PerformClick()
        frmresize.ButtonRotate_Dash.PerformClick()
        Assert.Equal(1.0!, mArray(1, 6))
        Assert.Equal(128.0!, mArray(1, 4))
        Assert.Equal(1.0!, mArray(1, 14))
        frmresize.ButtonHeightPlus.PerformClick()
        Assert.True(Bounds(1).Height > 180)
    End Sub

    <Fact>
    Public Sub BubbleFlipsAndResizesAsABubble()
        DrawShape("ButtonBubble", 30, 30, 90, 90)
        ClickAt(60, 60)
        Dim tip As PointF = mPaths(1).PathPoints(3)
        frmresize.ButtonFlip.PerformClick()
        Assert.Equal(6.0!, mArray(1, 3))
        Assert.True(mPaths(1).PathPoints(3).X > tip.X)
        frmresize.ButtonWidthPlus.PerformClick()
        Assert.Equal(8, mPaths(1).PointCount)
        Assert.True(Bounds(1).Width > 180)
        ' Moving its pointer in the adjustments window keeps the bubble closed.
        Dim pointer As PointF = mPaths(1).PathPoints(3)
        frmresize.ButtonAdjustments.PerformClick()
        ' As a click on the window activates it (Mono without a window manager does not).
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmAdj, New Object() {EventArgs.Empty})
        frmAdj.ButtonUp.PerformClick()
        Assert.True(mPaths(1).PathPoints(3).Y < pointer.Y)
        Assert.Equal(8, mPaths(1).PointCount)
        Assert.Equal(CByte(&H80), CByte(mPaths(1).PathTypes(7) And &H80))
        ' A line adjusted next, with fewer points than the point the bubble left selected, keeps them.
        frmImage.LineToolStripMenuItem.PerformClick()
        ClickAt(10, 200)
        ClickAt(60, 200)
        frmConfirmation.ButtonConfirmOK.PerformClick()
        ClickAt(35, 200)
        frmresize.ButtonAdjustments.PerformClick()
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmAdj, New Object() {EventArgs.Empty})
        frmAdj.ButtonUp.PerformClick()
        Assert.Equal(2, mPaths(2).PointCount)
    End Sub

    <Fact>
    Public Sub ResizeGripFollowsTheMouse()
        DrawShape("ButtonRectangle", 30, 30, 90, 90)
        ClickAt(30, 60)
        Dim grip As Panel = frmImage.PanelResize
        Cursor.Position = New Point(500, 500)
        Raise("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0), grip)
        ' The next move of the mouse arrives while the first one still resizes (its repaint).
        Dim nested As Boolean = False
        Dim nextMove As PaintEventHandler = Sub(s, e)
                                                If nested Then Return
                                                nested = True
                                                Cursor.Position = New Point(520, 500)
                                                Raise("OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 25, 5, 0), grip)
                                            End Sub
        AddHandler pb.Paint, nextMove
        Cursor.Position = New Point(510, 500)
        Raise("OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 15, 5, 0), grip)
        RemoveHandler pb.Paint, nextMove
        Assert.True(nested)
        ' 20 screen pixels in all, 60 page pixels at ratio 3.
        Assert.Equal(240.0!, Bounds(1).Width)
    End Sub

    <Fact>
    Public Sub RotatableRectangleShowsTurnedOnScreenAsOnThePage()
        DrawShape("ButtonRotatable", 30, 30, 90, 50)
        ClickAt(60, 30)
        frmresize.ButtonFill.PerformClick()
        Answering(Typing("90"), AddressOf frmresize.ButtonRotatePlus.PerformClick, "FormRotation")
        Assert.Equal(90.0!, mArray(1, 2))
        ' A counterclockwise angle is kept as its clockwise equal.
        Answering(Typing("-270"), AddressOf frmresize.ButtonRotatePlus.PerformClick, "FormRotation")
        Assert.Equal(90.0!, mArray(1, 2))
        ' Turned about its top-left corner: 20 wide and 60 high on screen.
        Using shot As Bitmap = Painted()
            Assert.Equal(Color.Black.ToArgb, shot.GetPixel(40, 80).ToArgb)
            Assert.Equal(Color.White.ToArgb, shot.GetPixel(80, 40).ToArgb)
        End Using
        Burn()
        Assert.Equal(Color.Black.ToArgb, bmp3.GetPixel(120, 240).ToArgb)
        Assert.Equal(Color.White.ToArgb, bmp3.GetPixel(240, 120).ToArgb)
    End Sub

    <Fact>
    Public Sub SavemarkupBurnsTheMarkupIntoThePage()
        DrawShape("ButtonRectangle", 30, 30, 90, 90)
        ClickAt(30, 60)
        frmresize.ButtonFill.PerformClick()
        Burn()
        Assert.Equal(Color.Black.ToArgb, bmp3.GetPixel(180, 180).ToArgb)
        Assert.Equal(Color.White.ToArgb, bmp3.GetPixel(400, 400).ToArgb)
        ' A hatched shape, and a hatched path, cut nothing drawn after them.
        frmresize.ButtonFill.PerformClick()
        frmresize.ButtonFill.PerformClick()
        DrawShape("ButtonRectangle", 100, 30, 160, 90)
        ClickAt(100, 60)
        frmresize.ButtonFill.PerformClick()
        frmImage.PathToolStripMenuItem.PerformClick()
        ClickAt(10, 150)
        ClickAt(50, 150)
        ClickAt(50, 190)
        frmConfirmation.ButtonConfirmClose.PerformClick()
        ClickAt(30, 150)
        For i As Integer = 1 To 3
            frmresize.ButtonFill.PerformClick()
        Next
        DrawShape("ButtonRectangle", 100, 150, 160, 210)
        ClickAt(100, 180)
        frmresize.ButtonFill.PerformClick()
        Assert.Equal({3.0!, 1.0!, 3.0!, 1.0!}, {mArray(1, 6), mArray(2, 6), mArray(3, 6), mArray(4, 6)})
        Burn()
        Assert.Equal(Color.Black.ToArgb, bmp3.GetPixel(390, 180).ToArgb)
        Assert.Equal(Color.Black.ToArgb, bmp3.GetPixel(390, 540).ToArgb)
    End Sub

    <Fact>
    Public Sub StoreGrowsPastItsSizeAndNewSlotsStartEmpty()
        mArray(1, 17) = 1
        mCount_increase()
        Assert.Equal(0.0!, mArray(1, 17))
        mArray(1, 3) = 2
        For i As Integer = 2 To 250
            mCount_increase()
        Next
        Assert.Equal(250, mCount)
        Assert.True(mvalidate.GetUpperBound(0) >= 250)
        Assert.True(mArray.GetUpperBound(0) >= 250)
        Assert.Equal(2.0!, mArray(1, 3))
    End Sub

    <Fact>
    Public Sub DeletedItemIsNeitherClickableNorSaved()
        DrawShape("ButtonRectangle", 30, 30, 90, 90)
        ClickAt(30, 60)
        frmresize.ButtonFill.PerformClick()
        frmresize.ButtonDelete.PerformClick()
        Assert.False(frmresize.Visible)
        ClickAt(30, 60)
        Assert.False(frmresize.Visible)
        Burn()
        Assert.Equal(Color.White.ToArgb, bmp3.GetPixel(180, 180).ToArgb)
    End Sub

    <Fact>
    Public Sub TopmostItemIsSelectedFirst()
        frmImage.HighlightToolStripMenuItem.PerformClick()
        Drag(10, 10, 60, 60)
        frmImage.HighlightToolStripMenuItem.PerformClick()
        Drag(40, 40, 90, 90)
        ClickAt(50, 50)
        Assert.Equal(2, currentitem)
        ClickAt(20, 20)
        Assert.Equal(1, currentitem)
    End Sub

End Class
