Imports System.Reflection

''' <summary>
''' The main window's menus, menu buttons and shortcut items, each through the item the user
''' clicks. Dialogs are answered from a timer: see TestSetup.Answering.
''' </summary>
Public Class MainWindowMenuTests

    <Fact>
    Public Sub EachMenuButtonOpensItsMenu()
        Dim main As Form1 = OpenMainWindow()
        ' The casts give every tuple the same second type, so one array literal holds all five
        ' pairs of a menu button and the drop-down it should open.
        Dim pairs = {Tuple.Create(main.ButtonMenuFile, CType(main.ContextMenuFile, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuEdit, CType(main.ContextMenuEdit, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuMap, CType(main.ContextMenuStripMap, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuCalc, CType(main.ContextMenuCalc, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuHelp, CType(main.ContextMenuHelp, ToolStripDropDown))}
        For Each p In pairs
            ' DoEvents lets the menu finish showing before Visible is read. The button's name is
            ' the failure message, and closing the menu means none is open when the next button is
            ' clicked.
            p.Item1.PerformClick()
            Application.DoEvents()
            Assert.True(p.Item2.Visible, p.Item1.Name)
            p.Item2.Close()
        Next
        ' Hide, not Close, so the form is not disposed; every test in this class ends this way.
        main.Hide()
    End Sub

    ''' <summary>
    ''' Each row names a menu item property, the answers typed into the tool and a fragment of the
    ''' text it must show. For example, chord 10 with radius 10 spans 60°, so the arc is 10·π/3 ≈
    ''' 10.47. An arc of 157.0796 on radius 100 is just under π/2 radians, giving 89° 59' 59.9. The
    ''' counterangle 90° − 10° 40' 25'' is 79° 19' 35''. Azimuth 200.5 is 20° 30' past south toward
    ''' west, and N 10° 40' 25'' W is 360° minus that angle, 349° 19' 35''.
    ''' </summary>
    <Theory>
    <InlineData("CalcArcLengthgivenChord", "10|10", "Arc length  = 10.47")>
    <InlineData("CalcArcLengthgivenCentralAngle", "10|90 0 0", "Arc length  = 15.70")>
    <InlineData("CalcChord", "10.472|10", "Chord  = 10.00")>
    <InlineData("CalcAnglefromArcDistance", "157.0796|100", "Angle = 89" & ChrW(176) & " 59' 59.9")>
    <InlineData("CalcAnglefromChord", "10|10", "Inner angle = 60")>
    <InlineData("CalculateCounterangle", "10,40,25", "79,19,35")>
    <InlineData("ConvertDecAngle", "10.125", "10.125 = 10" & ChrW(176) & "  7'  30''")>
    <InlineData("ConvertAzimuth2NS", "200.5", "South 20" & ChrW(176) & " 30' 0'' West")>
    <InlineData("ConvertNS2Azimuth", "N,10,40,25,W", "= 349" & ChrW(176) & "  19'  35''")>
    Public Sub CalcToolsGiveThePromisedResults(item As String, answer As String, expected As String)
        Dim main As Form1 = OpenMainWindow()
        ' VB exposes WithEvents controls as properties, so GetProperty finds the item by its name;
        ' NonPublic also reaches members that are not Public.
        Dim menuItem = CType(GetType(Form1).GetProperty(item, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(main), ToolStripMenuItem)
        ' The click runs while the typed answers are given, and seen is the dialog text gathered
        ' meanwhile. Contains is used, so wording around the result does not matter.
        Dim seen As String = AnsweringText(Typing(answer), AddressOf menuItem.PerformClick)
        Assert.Contains(expected, seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub DoubleInputCancelShowsNoResultAndBadInputIsRefused()
        Dim main As Form1 = OpenMainWindow()
        ' Cancel leaves Tag empty: the tool ends without a message.
        Dim seen As String = AnsweringText(Typing("<cancel>"), AddressOf main.CalcArcLengthgivenChord.PerformClick)
        ' Both checks are needed: a cancelled input must show neither a result nor an error.
        Assert.DoesNotContain("Arc length  =", seen)
        Assert.DoesNotContain("Input error", seen)
        ' OK with a value that is no number: the tool reports it.
        seen = AnsweringText(Typing("abc|10"), AddressOf main.CalcChord.PerformClick)
        Assert.Contains("Input error", seen)
        ' A chord longer than twice the radius is refused.
        seen = AnsweringText(Typing("30|10"), AddressOf main.CalcArcLengthgivenChord.PerformClick)
        Assert.Contains("Chord cannot be longer than 2 x radius.", seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub CutCopyPasteMoveTextBetweenCells()
        Dim main As Form1 = OpenMainWindow()
        ' Setting toprecord to -1 and pressing Clear All starts from an empty table, so row 0 of
        ' arr holds only what this test enters.
        toprecord = -1
        main.ButtonClearAll.PerformClick()
        ' Cell takes a column and a row. Columns 1 to 3 of row 0 are the degree, minute and second
        ' boxes, read back below as arr(0, 1) to arr(0, 3).
        Dim deg As TextBox = Cell(main, 1, 0), min As TextBox = Cell(main, 2, 0), sec As TextBox = Cell(main, 3, 0)
        deg.Focus()
        deg.Text = "45"
        deg.SelectAll()
        ' The test mixes the Edit menu's items (names ending ToolStripMenu) with the shortcut
        ' items (ending ToolStripMenuItem); both must act on whichever box has the focus.
        main.CutToolStripMenu.PerformClick()
        Assert.Equal("", deg.Text)
        min.Focus()
        main.PasteToolStripMenuItem.PerformClick()
        Assert.Equal("45", min.Text)
        min.SelectAll()
        main.CopyToolStripMenuItem.PerformClick()
        sec.Focus()
        main.PasteToolStripMenu.PerformClick()
        Assert.Equal("45", sec.Text)
        ' Moving the focus off sec and pumping messages lets the queued Leave events run before
        ' arr is read.
        deg.Focus()
        Application.DoEvents()
        ' The pasted text reaches arr through the cells' Leave, as typed text does.
        Assert.Equal("45", arr(0, 2))
        Assert.Equal("45", arr(0, 3))
        ' The cut left deg empty; IsNullOrEmpty accepts either an empty string or Nothing in arr.
        Assert.True(String.IsNullOrEmpty(arr(0, 1)))
        ' With the description box focused, the shortcuts act on it instead.
        main.TextBoxDescription.Focus()
        main.TextBoxDescription.Text = "Lot 5"
        main.TextBoxDescription.SelectAll()
        main.CutToolStripMenuItem.PerformClick()
        Assert.Equal("", main.TextBoxDescription.Text)
        Assert.Equal("Lot 5", Clipboard.GetText())
        Assert.Equal("45", Cell(main, 2, 0).Text)
        ' Edit > Undo, with the focus on the menu button, takes the undone text to arr as well.
        min.Focus()
        min.SelectAll()
        ' Pasting 400 over the selected 45 gives Undo something to take back; the earlier 45 is
        ' expected in both the box and arr.
        Clipboard.SetText("400")
        main.PasteToolStripMenuItem.PerformClick()
        main.ButtonMenuEdit.Focus()
        main.UndoToolStripMenuItem.PerformClick()
        main.ButtonMenuEdit.Focus()
        Application.DoEvents()
        Assert.Equal("45", min.Text)
        Assert.Equal("45", arr(0, 2))
        main.Hide()
    End Sub

    <Fact>
    Public Sub EditMenuOffersPasteOnlyWithTextOnTheClipboard()
        Dim main As Form1 = OpenMainWindow()
        ' Clearing first stops text left by earlier tests, such as the cut description, from
        ' enabling Paste.
        Clipboard.Clear()
        main.ButtonMenuEdit.PerformClick()
        Application.DoEvents()
        Assert.False(main.PasteToolStripMenu.Enabled)
        main.ContextMenuEdit.Close()
        ' Paste is judged each time the menu opens, so the menu is closed and opened again after
        ' the clipboard changes.
        Clipboard.SetText("12")
        main.ButtonMenuEdit.PerformClick()
        Application.DoEvents()
        Assert.True(main.PasteToolStripMenu.Enabled)
        main.ContextMenuEdit.Close()
        main.Hide()
    End Sub

    ''' <summary>
    ''' Each row gives a sample number and up to three values expected, in table order, in the
    ''' column checked; empty strings are dropped before comparing.
    ''' </summary>
    <Theory>
    <InlineData(1, "", "", "")>
    <InlineData(2, "B", "C", "")>
    <InlineData(3, "R", "L", "")>
    <InlineData(4, "P1", "G1", "N1")>
    Public Sub SamplesLoadIntoTheTableAndValidate(sample As Integer, a As String, b As String, c As String)
        Dim main As Form1 = OpenMainWindow()
        toprecord = -1
        main.ButtonClearAll.PerformClick()
        Dim item = {main.Sample1ToolStripMenu, main.Sample2ToolStripMenu, main.Sample3ToolStripMenu, main.Sample4ToolStripMenu}(sample - 1)
        Dim seen As String = AnsweringText(Typing(), AddressOf item.PerformClick)
        Assert.DoesNotContain("Cannot open Sample File", seen)
        Assert.True(toprecord >= 3)
        Assert.StartsWith("Sample " & sample, main.TextBoxDescription.Text)
        ' The tags (column 9) or curve sides (column 8) that the sample shows.
        Dim col As Integer = If(sample = 3, 8, 9)
        Dim values As New List(Of String)
        For i As Integer = 0 To toprecord
            If arr(i, col) <> "" Then values.Add(arr(i, col))
        Next
        ' For sample 2 the filter leaves {"B", "C"}, which must exactly equal the non-empty cells
        ' of column 9 in row order; sample 1 expects none.
        Assert.Equal({a, b, c}.Where(Function(v) v <> "").ToArray(), values.ToArray())
        seen = AnsweringText(Typing(), AddressOf main.ValidateAllEntries.PerformClick)
        Assert.Contains("No errors found", seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub RegistrationWithAMadeUpCodeStaysInDemoMode()
        Dim main As Form1 = OpenMainWindow()
        ' Too short, then long enough but failing the check: checklicense's own messages.
        Dim seen As String = AnsweringText(Typing("ABC123"), AddressOf main.RegistrationToolStrip.PerformClick)
        Assert.Contains("Demo mode*.", seen)
        seen = AnsweringText(Typing("TESTCODE0000000000000000"), AddressOf main.RegistrationToolStrip.PerformClick)
        Assert.Contains("Demo mode**.", seen)
        ' After both refusals the program is still in demo mode, and the item stays enabled for
        ' another try.
        Assert.True(demoversion)
        Assert.True(main.RegistrationToolStrip.Enabled)
        ' Cancel asks nothing further.
        seen = AnsweringText(Typing("<cancel>"), AddressOf main.RegistrationToolStrip.PerformClick)
        Assert.DoesNotContain("license code.  System", seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub AboutNamesTheProgramAndItsVersion()
        Dim main As Form1 = OpenMainWindow()
        Dim seen As String = AnsweringText(Typing(), AddressOf main.AboutToolStripMenu.PerformClick)
        ' The caption is trimmed before searching, and the version is read from Form1's assembly
        ' at run time, so neither is fixed in the test.
        Assert.Contains(main.Text.Trim(), seen)
        Assert.Contains("Version " & GetType(Form1).Assembly.GetName().Version.ToString(), seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub ShortcutItemsReachTheirJobs()
        Dim main As Form1 = OpenMainWindow()
        toprecord = -1
        ' The table is emptied first, so F10 runs on an empty table and must still show its result
        ' message.
        main.ButtonClearAll.PerformClick()
        ' F10: the acres, perimeter and gap message; Ctrl+O: the open dialog.
        Assert.Contains("Calculation Result", AnsweringText(Typing(), AddressOf main.CalcToolStripMenuItem.PerformClick))
        Assert.Contains("Map Files (*.map)", AnsweringText(Typing(), AddressOf main.OpenToolStripMenuItem.PerformClick))
        main.Hide()
    End Sub

End Class
