''' <summary>
''' The map jobs that run through Form1.drawmap: refresh, calc, coordinates, balanced map, finalize,
''' and the rules of curves, tags and units they rest on.
''' </summary>
Public Class DrawmapTests

    ''' <summary>
    ''' Opens the data window with these courses only, one row per string with the fields split by
    ''' ",".
    ''' </summary>
    Private Function OpenWithCourses(ParamArray rows() As String) As Form1
        Dim main As Form1 = OpenMainWindow()
        Array.Clear(arr, 0, arr.Length)
        FillRows(main, rows)
        Return main
    End Function

    Private ReadOnly Square() As String = {"E,,,,,100", "S,,,,,100", "W,,,,,100", "N,,,,,100"}

    Private Function Page(p As PointF) As Color
        Return bmp.GetPixel(CInt(p.X * scaleratio + translateoffsetx), CInt(p.Y * scaleratio + translateoffsety))
    End Function

    <Fact>
    Public Sub RefreshMapDrawsTheParcelInThePictureBox()
        Dim main As Form1 = OpenWithCourses(Square)
        main.ButtonRedraw.Enabled = True
        main.ButtonRedraw.PerformClick()
        Assert.NotNull(main.PictureBox1.Image)
        Assert.Equal(bmpsize, bmp.Size)
        Assert.True(Page(points(0, 0)).R < 100)
        Assert.Equal(Color.White.ToArgb, bmp.GetPixel(5, 5).ToArgb)
        Assert.True(main.ButtonRealize.Enabled And main.SaveMapData.Enabled)
        main.Hide()
    End Sub

    <Fact>
    Public Sub CalcShowsAcresPerimeterAndGap()
        Dim main As Form1 = OpenWithCourses(Square)
        Answering(Click("OK"), AddressOf main.CalculateAcresPerimeterGapToolStripMenuItem.PerformClick, "MessageBox")
        Dim info As String = main.TextBoxInfo.Text
        Assert.Contains("0.2296 acres (10000.00 sq Feet)", info)
        Assert.Contains("Perimeter: 400.00 Feet", info)
        Assert.Contains("Gap = 0.000", info)
        main.Hide()
    End Sub

    <Fact>
    Public Sub CoordinatesOfARowAreItsStartAndEnd()
        Dim main As Form1 = OpenWithCourses(Square)
        main.drawmap_prepare(False, True, False)
        Assert.Equal(100, points(1, 1).X, 3)
        Assert.Equal(0, points(1, 1).Y, 3)
        Assert.Equal(100, points(1, 2).Y, 3)
        Dim res() As String = main.CalcCoordinates(points(1, 1), points(1, 2))
        Assert.Equal("100.000", res(0))
        Assert.Equal("South", res(1).Trim)
        main.Hide()
        ' A minus row with no angle goes on in the direction of the line before it.
        main = OpenWithCourses("S,,,,,100", "-,,,,,100")
        main.drawmap_prepare(False, True, False)
        Assert.Equal(200, points(1, 2).Y, 3)
        ' In azimuth mode a line due east reads 90 degrees.
        main.CheckBoxAzimuth.Checked = True
        Try
            Assert.Equal("90" & Chr(176) & "  0'", main.CalcCoordinates(New PointF(0, 0), New PointF(100, 0))(1).Trim)
        Finally
            main.CheckBoxAzimuth.Checked = False
            main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub BalancedMapClosesATraverseWithAGap()
        Dim main As Form1 = OpenWithCourses("E,,,,,100", "S,,,,,100", "W,,,,,100", "N,,,,,98")
        main.drawmap_prepare(False, True, False)
        Assert.Contains("Gap = 2.000", main.TextBoxInfo.Text)
        main.CreateBalancedMapToolStripMenuItem.PerformClick()
        Assert.Contains("Gap = 0.000", main.TextBoxInfo.Text)
        Assert.Equal(0, points(3, 2).Y, 2)
        Assert.True(frmImage.Visible)
        frmImage.Hide()
        main.Hide()
    End Sub

    <Fact>
    Public Sub FinalizeOpensTheMapWindowWithTheLineList()
        Dim main As Form1 = OpenWithCourses("N,45,,,E,141.42,,,,,Red", "S,45,,,E,141.42", "W,,,,,200")
        main.ButtonRedraw.Enabled = True
        main.ButtonRedraw.PerformClick()
        main.ButtonRealize.PerformClick()
        Assert.True(frmImage.Visible)
        Assert.Equal(3, frmImage.ListBoxCourseLabels.Items.Count)
        Assert.Equal("1. N 45" & Chr(176) & " E 141.42'", frmImage.ListBoxCourseLabels.Items(0))
        Assert.Equal(3, nr_paths)
        Assert.Equal(Color.Red.ToArgb, Page(points(0, 0)).ToArgb)
        frmImage.Hide()
        main.Hide()
    End Sub

    <Fact>
    Public Sub CurvesByArcAndByChordBulgeToTheirSideAndAddTheirSegment()
        ' A right half circle given by its arc, with no bearing, goes on along the line before it.
        Dim main As Form1 = OpenWithCourses("E,,,,,100", ",,,,,157.0796,,50,R", "W,,,,,100", "N,,,,,100")
        main.drawmap_prepare(False, True, False)
        Assert.Equal(2, curves(1, 1))
        Assert.Equal(157.08, curves(1, 0), 2)
        Assert.Equal(100, points(1, 2).Y, 2)
        Assert.Contains("0.3197 acres", main.TextBoxInfo.Text)
        Assert.Contains("Perimeter: 457.08", main.TextBoxInfo.Text)
        main.Hide()
        ' The same half circle to the left, given by its chord and the chord's bearing.
        main = OpenWithCourses("E,,,,,100", "N,,,,,,100,50,L", "W,,,,,100", "S,,,,,100")
        main.drawmap_prepare(False, True, False)
        Assert.Equal(1, curves(1, 1))
        Assert.Equal(157.08, curves(1, 0), 2)
        Assert.Equal(-100, points(1, 2).Y, 2)
        Assert.Contains("0.3197 acres", main.TextBoxInfo.Text)
        Assert.Contains("Gap = 0.000", main.TextBoxInfo.Text)
        main.Hide()
    End Sub

    <Fact>
    Public Sub TagsSetTheBeginningClosePointAndStartNewLots()
        ' A tie line to the point of beginning, three sides and C back to it.
        Dim main As Form1 = OpenWithCourses("S,,,,,50,,,,B", "E,,,,,100", "S,,,,,100", "W,,,,,100", ",,,,,,,,,C")
        main.drawmap_prepare(False, True, False)
        Assert.Contains("0.2296 acres", main.TextBoxInfo.Text)
        Assert.Contains("Perimeter: 400.00", main.TextBoxInfo.Text)
        Assert.Contains("Gap = 0.000", main.TextBoxInfo.Text)
        Assert.Equal("5", arr_sections(4, 0))
        Assert.Equal("North 100.000'", arr_sections(4, 1))
        main.Hide()
        ' P1 keeps a corner, G1 draws a line back to it, N1 starts a new lot there with no line.
        main = OpenWithCourses("E,,,,,100,,,,P1", "S,,,,,100", "W,,,,,100", ",,,,,,,,,G1", ",,,,,,,,,N1", "E,,,,,50")
        main.drawmap_prepare(False, True, False)
        Assert.Equal(points(0, 2), points(3, 2))
        Assert.Equal("4", arr_sections(3, 0))
        Assert.Equal("", arr_sections(4, 0) & "")
        Assert.Equal(100, points(5, 1).X, 3)
        Assert.Equal("5", arr_sections(5, 0))
        Assert.Equal(5, nr_paths)
        Assert.Contains("Perimeter: 50.00", main.TextBoxInfo.Text)
        main.Hide()
    End Sub

    <Fact>
    Public Sub AnotherUnitGivesItsAreaAndAcres()
        Dim main As Form1 = OpenWithCourses(Square)
        Try
            main.ComboBoxMetrics.SelectedIndex = 1
            main.drawmap_prepare(False, True, False)
            Assert.Contains("2.4711 acres (10000.00 sq Meters)", main.TextBoxInfo.Text)
            Assert.Equal("E 100 Meters", arr_sections(0, 1))
        Finally
            main.ComboBoxMetrics.SelectedIndex = 0
            main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub PromptScaleAsksForTheScaleOfTheFinalMap()
        Dim main As Form1 = OpenWithCourses(Square)
        Try
            main.CheckBoxPromptScale.Checked = True
            Answering(Typing("50"), Sub() main.drawmap_prepare(True, True, False), "FormInput")
            Assert.Equal(6, scaleratio, 3)
            ' The preview keeps the scale chosen.
            main.drawmap_prepare(False, False, False)
            Assert.Equal(6, scaleratio, 3)
        Finally
            main.CheckBoxPromptScale.Checked = False
            main.Hide()
        End Try
    End Sub

End Class
