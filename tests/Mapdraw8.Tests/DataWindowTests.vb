Imports System.IO

''' <summary>
''' Jobs of the data-entry window that rest on the first commit's own routines: typing, rows,
''' conversion, map files, backups, setup, options and closing.
''' </summary>
Public Class DataWindowTests

    ''' <summary>
    ''' Four rows split by "|", each with its fields in grid-column order split by ","; column 0
    ''' holds the quadrant letter, 4 the east/west letter and 5 the distance, as the checks below
    ''' read them.
    ''' </summary>
    Private Const Square As String = "N,0,0,0,E,100|E,,,,,100|S,0,0,0,W,100|W,,,,,100"

    <Fact>
    Public Sub TypedKeysFillTheCellAndLeavingABadRowShowsTheError()
        Dim main As Form1 = OpenMainWindow()
        ' Clear All asks first; answering Yes empties the shared table, so rows left by an earlier
        ' test do not count here.
        Answering(Click("Yes"), Sub() main.ButtonClearAll.PerformClick())
        ' Cell takes the column first, then the row: Cell(main, 1, 0) below is column 1 of the
        ' first record, which arr(0, 1) later holds.
        Dim quadrant As TextBox = Cell(main, 0, 0)
        quadrant.Focus()
        Press(quadrant, "n"c)
        Assert.Equal("N", quadrant.Text)
        ' One key both puts the letter in upper case and moves the focus on to column 1 of the
        ' same row.
        Assert.Same(Cell(main, 1, 0), main.ActiveControl)
        Cell(main, 1, 0).Text = "45"
        Cell(main, 5, 0).Focus()
        Cell(main, 5, 0).Text = "100"
        Cell(main, 0, 1).Focus()
        ' DoEvents runs the queued focus messages, so leaving row 0 has stored its cells and
        ' checked the row before the asserts read them.
        Application.DoEvents()
        Assert.Equal("45", arr(0, 1))
        ' Row 0 has N, an angle of 45 and a distance, but no E or W in column 4, so the message
        ' asks for it.
        Assert.Equal("Also specify East or West.", main.LabelError.Text)
    End Sub

    <Fact>
    Public Sub RowsAreInsertedDeletedClearedAddedAndScrolled()
        Dim main As Form1 = OpenMainWindow()
        FillRows(main, Square.Split("|"c))
        Cell(main, 5, 1).Focus()
        ' A row goes in above the focused record 1: the E row moves to record 2, record 1 is left
        ' blank and toprecord goes from 3 to 4.
        main.ButtonInsertRow.PerformClick()
        Assert.Equal(4, toprecord)
        Assert.Equal("", arr(1, 5) & arr(1, 0))
        Assert.Equal("E", arr(2, 0))
        ' Deleting the blank row brings E back to record 1 and toprecord back to 3.
        main.ButtonDeleteRow.PerformClick()
        Assert.Equal(3, toprecord)
        Assert.Equal("E", arr(1, 0))
        main.ButtonClearRow.PerformClick()
        Assert.Equal("", Cell(main, 5, 1).Text)
        Dim rows As Integer = main.VScrollBar1.Maximum
        main.ButtonAdd10Rows.PerformClick()
        Assert.Equal(rows + 10, main.VScrollBar1.Maximum)
        ' With the bar at 2, the grid's first line shows record 2, so its second line shows record
        ' 3, the W row.
        main.VScrollBar1.Value = 2
        main.doscroll()
        Assert.Equal("W", Cell(main, 0, 1).Text)
        Answering(Click("Yes"), Sub() main.ButtonClearAll.PerformClick())
        Assert.Equal(-1, toprecord)
        Assert.Equal("", Cell(main, 0, 0).Text)
        ' A table of a hundred rows is cleared to its last row.
        FillRows(main, Enumerable.Repeat("E,,,,,10", 100).ToArray())
        Answering(Click("Yes"), Sub() main.ButtonClearAll.PerformClick())
        ' Joining "" turns a Nothing cell into "", so the check passes whether the cleared cell
        ' holds "" or Nothing.
        Assert.Equal("", arr(99, 0) & "")
    End Sub

    <Fact>
    Public Sub GlobalConversionTurnsVarasIntoFeetOnlyWhenConfirmed()
        Dim main As Form1 = OpenMainWindow()
        FillRows(main, "N,10,0,0,E,100", "S,10,0,0,W,0")
        Answering(Click("No"), Sub() main.GlobalConversionVarasToolStripMenuItem.PerformClick())
        Assert.Equal("100", arr(0, 5))
        ' Yes multiplies each distance by the vara ratio of feetconversion, 2.77778: 100 gives
        ' 277.778, shown as 277.78 in both the table and the grid.
        Answering(Click("Yes"), Sub() main.GlobalConversionVarasToolStripMenuItem.PerformClick())
        Assert.Equal("277.78", arr(0, 5))
        Assert.Equal("277.78", Cell(main, 5, 0).Text)
        ' A zero distance stays "0", and the unit reads Feet afterwards.
        Assert.Equal("0", arr(1, 5))
        Assert.Equal("Feet", metrics_str)
    End Sub

    <Fact>
    Public Sub MapFileSavedIsOpenedAgainThroughTheRecentFiles()
        Dim main As Form1 = OpenMainWindow()
        FillRows(main, Square.Split("|"c))
        main.TextBoxDescription.Text = "Lot 7"
        Dim file As String = Path.Combine(Path.GetTempPath(), "recent-test.map")
        ' The map is written, and the path goes to the first recent-file entry that RecentFile1
        ' opens below.
        main.writemapfile(file)
        main.updaterecentfiles(file)
        ' Each of the 11 columns is followed by a tab: the six filled fields of row 0, then five
        ' empty ones, 11 tabs in all.
        Assert.Equal("N" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "E" & vbTab & "100" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, IO.File.ReadAllLines(file)(0))
        Answering(Click("Yes"), Sub() main.ButtonClearAll.PerformClick())
        Assert.Equal(-1, toprecord)
        main.RecentFile1.PerformClick()
        Assert.Equal(3, toprecord)
        Assert.Equal("W", arr(3, 0))
        ' The description comes back with a line break appended.
        Assert.Equal("Lot 7" & vbCrLf, main.TextBoxDescription.Text)
    End Sub

    <Fact>
    Public Sub PrintPointsToTheMapWindow()
        Dim main As Form1 = OpenMainWindow()
        ' Answering gives back exactly one entry, "Print", for the single box the menu shows.
        Assert.Equal({"Print"}, Answering(Click("OK"), Sub() main.PrintMenu.PerformClick()).ToArray())
    End Sub

    <Fact>
    Public Sub BackupsKeepTheLastTwoTables()
        Dim main As Form1 = OpenMainWindow()
        FillRows(main, "N,10,0,0,E,100", "S,10,0,0,W,100")
        main.ButtonRedraw.PerformClick()
        Answering(Click("OK"), Sub() main.ToolStripMenuCreatebackup.PerformClick())
        FillRows(main, Square.Split("|"c))
        ' The second backup, of the four-row square, is again answered by a single box, "Backup".
        Assert.Equal({"Backup"}, Answering(Click("OK"), Sub() main.ToolStripMenuCreatebackup.PerformClick()).ToArray())
        Answering(Click("Yes"), Sub() main.ButtonClearAll.PerformClick())
        ' The latest backup brings back the square, toprecord 3; the one before it brings back the
        ' two rows, toprecord 1, with 10 in column 1 of record 1.
        Answering(Click("Yes"), Sub() main.ToolStripMenuOpenBackup.PerformClick())
        Assert.Equal(3, toprecord)
        Answering(Click("Yes"), Sub() main.ToolStripMenuItemBeforeLastBackup.PerformClick())
        Assert.Equal(1, toprecord)
        Assert.Equal("10", arr(1, 1))
    End Sub

    <Fact>
    Public Sub SetupIsSavedAppliedAndReadAtTheNextStart()
        Dim main As Form1 = OpenMainWindow()
        ' Setup opens with each of the main window's units, Rods/Perches the last of them.
        main.ComboBoxMetrics.SelectedIndex = 4
        ' unit stays Nothing if the setup window never opens, and the check below then fails.
        Dim unit As Object = Nothing
        Try
            Answering(Sub(frm As Form)
                          Dim setup As FormSetup = CType(frm, FormSetup)
                          unit = setup.ComboBoxMetrics.SelectedItem
                          setup.CheckBoxShowAcres.Checked = True
                          setup.ComboBoxLabels.SelectedIndex = 2
                          setup.ComboBoxRef.SelectedIndex = 1
                          setup.ButtonOK.PerformClick()
                      End Sub, Sub() main.ButtonMenuSetup.PerformClick(), "FormSetup")
            Assert.Equal("Rods/Perches", unit)
            Assert.True(main.CheckBoxShowAcres.Checked)
            Assert.Equal(2, main.ComboBoxLabels.SelectedIndex)
            ' The settings go back to their defaults, so the second window can show them only by
            ' reading setup1 again.
            ShowAcres = False
            Labels = 0
            Coursetable = 0
            Dim again As Form1 = OpenMainWindow()
            Assert.True(again.CheckBoxShowAcres.Checked)
            Assert.Equal(2, Labels)
            ' ComboBoxRef index 1 is stored as Coursetable 1.
            Assert.Equal(1, again.ComboBoxRef.SelectedIndex)
            Assert.Equal(1, Coursetable)
        Finally
            ' The setup file and the shared settings are put back so that later tests start from
            ' ModuleMain's defaults.
            IO.File.Delete(setup1)
            ShowAcres = False
            Labels = 0
            Coursetable = 0
            main.ComboBoxMetrics.SelectedIndex = 0
        End Try
    End Sub

    <Fact>
    Public Sub OptionsOnTheMainWindowSetTheirSettings()
        Dim main As Form1 = OpenMainWindow()
        ' Azimuth mode disables column 4, the east/west cell, and the rotation box.
        main.CheckBoxAzimuth.Checked = True
        Assert.True(Azimuth)
        Assert.False(Cell(main, 4, 0).Enabled)
        Assert.False(main.TextBoxRotation.Enabled)
        main.CheckBoxAzimuth.Checked = False
        ' The large page sets bmpsize to 3300 by 5100; unchecking it gives w its ModuleMain
        ' default of 850 again.
        main.CheckBoxLargePage.Checked = True
        Assert.Equal(New Size(3300, 5100), bmpsize)
        main.CheckBoxLargePage.Checked = False
        Assert.Equal(850, w)
        main.ComboBoxLabels.SelectedIndex = 3
        Assert.Equal(3, Labels)
        main.ComboBoxLabels.SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub ClosingAsksAboutUnsavedDataAndWritesTheRecentFiles()
        Dim main As Form1 = OpenMainWindow()
        FillRows(main, Square.Split("|"c))
        main.TextBoxDescription.Text = "changed"
        Dim file As String = Path.Combine(Path.GetTempPath(), "closing-test.map")
        main.updaterecentfiles(file)
        ' A leftover setup2 is deleted first, so the checks below see only what this close writes.
        If IO.File.Exists(setup2) Then IO.File.Delete(setup2)
        ' No cancels the close: the window stays up and setup2 is not written.
        Assert.Equal({"Close"}, Answering(Click("No"), Sub() main.Close()).ToArray())
        Assert.True(main.Visible)
        Assert.False(IO.File.Exists(setup2))
        ' Yes closes the window and writes setup2, whose first table holds the path as
        ' RecentFile0.
        Answering(Click("Yes"), Sub() main.Close())
        Assert.False(main.Visible)
        Dim ds As New DataSet
        ds.ReadXml(setup2)
        Assert.Equal(file, ds.Tables(0).Rows(0)("RecentFile0"))
        ' The next start shows the file in the File menu.
        Assert.Equal("1. " & file, OpenMainWindow().RecentFile1.Text)
    End Sub

End Class
