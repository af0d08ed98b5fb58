Imports System.Reflection

''' <summary>
''' The main window's menus, menu buttons and shortcut items, each through the item the user
''' clicks. Dialogs are answered from a timer: see RunWithDialogs.
''' </summary>
Public Class MainWindowMenuTests

    ''' <summary>
    ''' Runs action while a timer answers each dialog that opens: the next answer goes into its text
    ''' boxes ("|" between boxes, top to bottom) and OK is pressed, or Cancel for "&lt;cancel&gt;";
    ''' a dialog with no text box (a message) is closed. Returns the text of every dialog seen.
    ''' </summary>
    Private Shared Function RunWithDialogs(action As Action, ParamArray answers() As String) As String
        Dim seen As New System.Text.StringBuilder
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim queue As New Queue(Of String)(answers)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If known.Contains(frm) OrElse Not frm.Visible Then Continue For
                    known.Add(frm)
                    seen.Append(DialogText(frm)).Append(vbLf)
                    Dim boxes = AllControls(frm).OfType(Of TextBox)().OrderBy(Function(b) b.Top).ToList()
                    If boxes.Count > 0 AndAlso queue.Count > 0 Then
                        Dim answer As String = queue.Dequeue()
                        Dim values() As String = answer.Split("|"c)
                        For i As Integer = 0 To Math.Min(values.Length, boxes.Count) - 1
                            boxes(i).Text = values(i)
                        Next
                        Dim caption As String = If(answer = "<cancel>", "Cancel", "OK")
                        AllControls(frm).OfType(Of Button)().First(Function(b) b.Text = caption).PerformClick()
                    Else
                        frm.Close()
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen.ToString()
    End Function

    ''' <summary>
    ''' The caption, the controls' texts and the form's own string fields (a Mono message box keeps
    ''' its message in a field).
    ''' </summary>
    Private Shared Function DialogText(frm As Form) As String
        Dim s As String = frm.Text & " " & String.Join(" ", AllControls(frm).Select(Function(c) c.Text))
        Dim ty As Type = frm.GetType()
        While ty IsNot GetType(Form)
            For Each fi As FieldInfo In ty.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                If fi.FieldType Is GetType(String) Then s &= " " & CStr(fi.GetValue(frm))
            Next
            ty = ty.BaseType
        End While
        Return s
    End Function

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' The grid cell of column col in visible row row: its Tag is the column, its Name the row.
    ''' </summary>
    Private Shared Function Cell(main As Form1, col As Integer, row As Integer) As TextBox
        Return main.Panel1.Controls.OfType(Of TextBox)().First(Function(b) TypeOf b.Tag Is Integer AndAlso CInt(b.Tag) = col AndAlso b.Name = row.ToString())
    End Function

    <Fact>
    Public Sub EachMenuButtonOpensItsMenu()
        Dim main As Form1 = OpenMainWindow()
        Dim pairs = {Tuple.Create(main.ButtonMenuFile, CType(main.ContextMenuFile, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuEdit, CType(main.ContextMenuEdit, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuMap, CType(main.ContextMenuStripMap, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuCalc, CType(main.ContextMenuCalc, ToolStripDropDown)),
                     Tuple.Create(main.ButtonMenuHelp, CType(main.ContextMenuHelp, ToolStripDropDown))}
        For Each p In pairs
            p.Item1.PerformClick()
            Application.DoEvents()
            Assert.True(p.Item2.Visible, p.Item1.Name)
            p.Item2.Close()
        Next
        main.Hide()
    End Sub

    <Theory>
    <InlineData("CalcArcLengthgivenChord", "10|10", "Arc length  = 10.47")>
    <InlineData("CalcArcLengthgivenCentralAngle", "10|90 0 0", "Arc length  = 15.70")>
    <InlineData("CalcChord", "10.472|10", "Chord  = 10.00")>
    <InlineData("CalcAnglefromArcDistance", "15.708|10", "Angle = 90")>
    <InlineData("CalcAnglefromChord", "10|10", "Inner angle = 60")>
    <InlineData("CalculateCounterangle", "10,40,25", "79,19,35")>
    <InlineData("ConvertDecAngle", "10.125", "10.125 = 10" & ChrW(176) & "  7'  30''")>
    <InlineData("ConvertAzimuth2NS", "200.5", "South 20" & ChrW(176) & " 30' 0'' West")>
    <InlineData("ConvertNX2Aximuth", "N,10,40,25,W", "= 349" & ChrW(176) & "  19'  35''")>
    Public Sub CalcToolsGiveThePromisedResults(item As String, answer As String, expected As String)
        Dim main As Form1 = OpenMainWindow()
        Dim menuItem = CType(GetType(Form1).GetProperty(item, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(main), ToolStripMenuItem)
        Dim seen As String = RunWithDialogs(AddressOf menuItem.PerformClick, answer)
        Assert.Contains(expected, seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub DoubleInputCancelShowsNoResultAndBadInputIsRefused()
        Dim main As Form1 = OpenMainWindow()
        ' Cancel leaves Tag empty: the tool ends without a message.
        Dim seen As String = RunWithDialogs(AddressOf main.CalcArcLengthgivenChord.PerformClick, "<cancel>")
        Assert.DoesNotContain("Arc length  =", seen)
        Assert.DoesNotContain("Input error", seen)
        ' OK with a value that is no number: the tool reports it.
        seen = RunWithDialogs(AddressOf main.CalcChord.PerformClick, "abc|10")
        Assert.Contains("Input error", seen)
        ' A chord longer than twice the radius is refused.
        seen = RunWithDialogs(AddressOf main.CalcArcLengthgivenChord.PerformClick, "30|10")
        Assert.Contains("Chord cannot be longer than 2 x radius.", seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub CutCopyPasteMoveTextBetweenCells()
        Dim main As Form1 = OpenMainWindow()
        toprecord = -1
        main.ButtonClearAll.PerformClick()
        Dim deg As TextBox = Cell(main, 1, 0), min As TextBox = Cell(main, 2, 0), sec As TextBox = Cell(main, 3, 0)
        deg.Focus()
        deg.Text = "45"
        deg.SelectAll()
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
        deg.Focus()
        Application.DoEvents()
        ' The pasted text reaches arr through the cells' Leave, as typed text does.
        Assert.Equal("45", arr(0, 2))
        Assert.Equal("45", arr(0, 3))
        Assert.True(String.IsNullOrEmpty(arr(0, 1)))
        ' With the description box focused, the shortcuts act on it instead.
        main.TextBoxDescription.Focus()
        main.TextBoxDescription.Text = "Lot 5"
        main.TextBoxDescription.SelectAll()
        main.CutToolStripMenuItem.PerformClick()
        Assert.Equal("", main.TextBoxDescription.Text)
        Assert.Equal("Lot 5", Clipboard.GetText())
        Assert.Equal("45", Cell(main, 2, 0).Text)
        main.Hide()
    End Sub

    <Fact>
    Public Sub EditMenuOffersPasteOnlyWithTextOnTheClipboard()
        Dim main As Form1 = OpenMainWindow()
        Clipboard.Clear()
        main.ButtonMenuEdit.PerformClick()
        Application.DoEvents()
        Assert.False(main.PasteToolStripMenu.Enabled)
        main.ContextMenuEdit.Close()
        Clipboard.SetText("12")
        main.ButtonMenuEdit.PerformClick()
        Application.DoEvents()
        Assert.True(main.PasteToolStripMenu.Enabled)
        main.ContextMenuEdit.Close()
        main.Hide()
    End Sub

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
        Dim seen As String = RunWithDialogs(AddressOf item.PerformClick)
        Assert.DoesNotContain("Cannot open Sample File", seen)
        Assert.True(toprecord >= 3)
        Assert.StartsWith("Sample " & sample, main.TextBoxDescription.Text)
        ' The tags (column 9) or curve sides (column 8) that the sample shows.
        Dim col As Integer = If(sample = 3, 8, 9)
        Dim values As New List(Of String)
        For i As Integer = 0 To toprecord
            If arr(i, col) <> "" Then values.Add(arr(i, col))
        Next
        Assert.Equal({a, b, c}.Where(Function(v) v <> "").ToArray(), values.ToArray())
        seen = RunWithDialogs(AddressOf main.ValidateAllEntries.PerformClick)
        Assert.Contains("No errors found", seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub RegistrationWithAMadeUpCodeStaysInDemoMode()
        Dim main As Form1 = OpenMainWindow()
        ' Too short, then long enough but failing the check: checklicense's own messages.
        Dim seen As String = RunWithDialogs(AddressOf main.RegistrationToolStrip.PerformClick, "ABC123")
        Assert.Contains("Demo mode*.", seen)
        seen = RunWithDialogs(AddressOf main.RegistrationToolStrip.PerformClick, "TESTCODE0000000000000000")
        Assert.Contains("Demo mode**.", seen)
        Assert.True(demoversion)
        Assert.True(main.RegistrationToolStrip.Enabled)
        ' Cancel asks nothing further.
        seen = RunWithDialogs(AddressOf main.RegistrationToolStrip.PerformClick, "<cancel>")
        Assert.DoesNotContain("license code.  System", seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub AboutNamesTheProgramAndItsVersion()
        Dim main As Form1 = OpenMainWindow()
        Dim seen As String = RunWithDialogs(AddressOf main.AboutToolStripMenu.PerformClick)
        Assert.Contains(main.Text.Trim(), seen)
        Assert.Contains("Version " & GetType(Form1).Assembly.GetName().Version.ToString(), seen)
        main.Hide()
    End Sub

    <Fact>
    Public Sub ShortcutItemsReachTheirJobs()
        Dim main As Form1 = OpenMainWindow()
        toprecord = -1
        main.ButtonClearAll.PerformClick()
        ' F10: the acres, perimeter and gap message; Ctrl+O: the open dialog.
        Assert.Contains("Calculation Result", RunWithDialogs(AddressOf main.CalcToolStripMenuItem.PerformClick))
        Assert.Contains("Map Files (*.map)", RunWithDialogs(AddressOf main.OpenToolStripMenuItem.PerformClick))
        main.Hide()
    End Sub

End Class
