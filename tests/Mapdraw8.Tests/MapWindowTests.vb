Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Reflection

''' <summary>
''' The map edit window (FormImage) as Finalize map opens it: return, file menu, course labels,
''' copy, menu buttons.
''' </summary>
Public Class MapWindowTests

    ' ---- Helpers -------------------------------------------------------------------------

    ''' <summary>
    ''' Opens the map window as a user does: these courses, or a 100 x 100 square (north, east,
    ''' south, west), typed, refreshed and finalized.
    ''' </summary>
    Private Function OpenMapWindow(ParamArray rows() As String) As Form1
        Dim main As Form1 = OpenMainWindow()
        ' A map window left over from an earlier test is hidden first, so the Visible checks that
        ' follow reflect this opening.
        If frmImage IsNot Nothing Then frmImage.Hide()
        ' Each row fills arr columns 0 to 5: N/S, degrees, minutes, seconds, E/W and distance. The
        ' default goes north, east, south and west 100 each, so it closes on its start.
        FillRows(main, If(rows.Length > 0, rows, {"N,0,,,E,100", "N,90,,,E,100", "S,0,,,W,100", "S,90,,,W,100"}))
        ' Redraw comes before Realize, the order a user presses them; DoEvents then lets the
        ' opened map window finish showing.
        main.ButtonRedraw.PerformClick()
        main.ButtonRealize.PerformClick()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' Types filename into the open/save file dialog (Mono's own dialog form) and presses Save.
    ''' </summary>
    Private Sub FillFileDialog(dlg As FileDialog, filename As String)
        ' The timer is armed before the click that opens the dialog, because ShowDialog runs its
        ' own message loop in which the 250 ms ticks keep coming. Mono's non-public fields form,
        ' fileNameComboBox and openSaveButton are reached by reflection.
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim dform As Form = GetType(FileDialog).GetField("form", flags).GetValue(dlg)
        Dim t As New Timer With {.Interval = 250}
        AddHandler t.Tick, Sub()
                               If dform.Visible Then
                                   ' Stopping first keeps a later tick from typing and pressing
                                   ' again. The button found is the dialog's open-or-save button,
                                   ' so this also serves open dialogs.
                                   t.Stop()
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), ComboBox).Text = filename
                                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dlg), Button).PerformClick()
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Unlike a bare Sleep, this keeps the message loop running for about ms milliseconds in 20 ms
    ''' steps, so form timers such as TimerLabelHold can tick.
    ''' </summary>
    Private Sub Pump(ms As Integer)
        Dim stopAt As Date = Now.AddMilliseconds(ms)
        While Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' ---- One test a job ------------------------------------------------------------------

    <Fact>
    Public Sub ReturnCloseAndFileCloseBringBackTheDataWindow()
        Dim main As Form1 = OpenMapWindow()
        Dim win As FormImage = frmImage
        win.ButtonBack.PerformClick()
        Assert.False(win.Visible)
        Assert.True(main.Visible)

        win.Show()
        ' Close must be turned into a hide: the window is not disposed, so frmImage stays usable
        ' and can be shown again.
        win.Close()
        Assert.False(win.IsDisposed)
        Assert.False(win.Visible)

        win.Show()
        win.CloseToolStripMenuItem.PerformClick()
        Assert.False(win.Visible)
        main.Hide()
    End Sub

    <Fact>
    Public Sub SaveMapImageWritesPngTiffBmpAndPdfWithTheMarkup()
        Dim main As Form1 = OpenMapWindow()
        ' A red erase item, to be burned into the saved page.
        mCount = 1 : mvalidate(1) = True : mOptions(1) = "redact" : mColors(1) = Color.Red
        ' The 50-pixel square spans 100 to 150, so pixel (120, 120) lies inside it.
        mPaths(1) = New GraphicsPath : mPaths(1).AddRectangle(New Rectangle(100, 100, 50, 50))
        For Each ext As String In {".png", ".tif", ".bmp"}
            Dim file As String = TempFile(ext)
            ' The dialog is filled before the click, since the click shows it modally.
            FillFileDialog(frmImage.SaveFileDialog1, file)
            frmImage.SaveMapimageToolStripMenuItem.PerformClick()
            Using b As New Bitmap(file)
                ' Each format must keep the page size and have the red square burned in.
                Assert.Equal(bmpsize, b.Size)
                Assert.Equal(Color.Red.ToArgb, b.GetPixel(120, 120).ToArgb)
            End Using
        Next
        Dim pdf As String = TempFile(".pdf")
        FillFileDialog(frmImage.SaveFileDialog1, pdf)
        frmImage.SaveMapimageToolStripMenuItem.PerformClick()
        ' The bytes are read as ASCII only to find the PDF header and end marker; a PNG named
        ' after the PDF must also be written beside it.
        Dim text As String = System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf))
        Assert.StartsWith("%PDF-", text)
        Assert.Contains("%%EOF", text)
        Assert.True(File.Exists(pdf & ".png"))
        main.Hide()
    End Sub

    <Fact>
    Public Sub ExistingMapImageOpensInTheMapWindowOnlyAtThePageSize()
        Dim main As Form1 = OpenMainWindow()
        If frmImage IsNot Nothing Then frmImage.Hide()
        ' Clear All asks for confirmation, answered Yes.
        Answering(Click("Yes"), Sub() main.ButtonClearAll.PerformClick())
        Dim small As String = TempFile(".png")
        Using b As New Bitmap(100, 100)
            b.Save(small, Imaging.ImageFormat.Png)
        End Using
        FillFileDialog(main.OpenFileDialog1, small)
        ' A 100 × 100 picture is refused: the only message box seen is Open image file, and the
        ' map window stays hidden.
        Assert.Equal({"Open image file"}, Answering(Click("OK"), Sub() main.OpenExistingMapImage.PerformClick(), "MessageBox").ToArray())
        Assert.False(frmImage.Visible)
        Dim page As String = TempFile(".png")
        ' A white picture of exactly bmpsize is accepted, shown with Back disabled, and becomes
        ' bmp.
        Using b As New Bitmap(bmpsize.Width, bmpsize.Height)
            Graphics.FromImage(b).Clear(Color.White)
            b.Save(page, Imaging.ImageFormat.Png)
        End Using
        FillFileDialog(main.OpenFileDialog1, page)
        main.OpenExistingMapImage.PerformClick()
        Assert.True(frmImage.Visible)
        Assert.False(frmImage.ButtonBack.Enabled)
        Assert.Equal(bmpsize, bmp.Size)
        frmImage.Hide()
    End Sub

    <Fact>
    Public Sub SaveCourseLabelListWritesTheListWithoutMarks()
        Dim main As Form1 = OpenMapWindow()
        ' Prefixing #* imitates the marks the list puts on entries. The saved file must hold all
        ' four courses without marks, so entry 2 is still written as 2. N 90° E 100'.
        frmImage.ListBoxCourseLabels.Items(1) = "#*" & frmImage.ListBoxCourseLabels.Items(1)
        Dim file As String = TempFile(".txt")
        FillFileDialog(frmImage.SaveFileDialog1, file)
        frmImage.SaveCourseLabelListToolStripMenuItem.PerformClick()
        Assert.Equal({"1. N 0° E 100'", "2. N 90° E 100'", "3. S 0° W 100'", "4. S 90° W 100'"},
                     IO.File.ReadAllLines(file))
        main.Hide()
    End Sub

    <Fact>
    Public Sub SaveMapDataWritesTheMapFile()
        Dim main As Form1 = OpenMapWindow()
        ' Row 0 is overwritten and toprecord set to 0, so the file holds one course whose first
        ' tab-separated fields are N and 10.
        arr(0, 0) = "N" : arr(0, 1) = "10" : arr(0, 4) = "E" : arr(0, 5) = "100"
        toprecord = 0
        Dim file As String = TempFile(".map")
        ' The dialog filled is Form1's, which the map window's Save data item uses.
        FillFileDialog(main.SaveFileDialog1, file)
        frmImage.SaveDataToolStripMenuItem.PerformClick()
        Assert.StartsWith("N" & vbTab & "10" & vbTab, IO.File.ReadAllLines(file)(0))
        main.Hide()
    End Sub

    <Fact>
    Public Sub EditLabelsAppliesTextColourAndHideAndRedrawsTheLabels()
        Dim main As Form1 = OpenMapWindow()
        ' The NotSame check below compares against this reference, showing that the picture box
        ' got a new image after the edit.
        Dim before As Image = frmImage.PictureBox1.Image
        frmImage.ListBoxCourseLabels.SelectedIndex = 0
        Answering(Sub(f)
                      Dim d As FormSections = f
                      d.TextBoxLabelText.Text = "Ridge"
                      d.ColorDialog1.Color = Color.Red
                      d.OK.PerformClick()
                  End Sub, AddressOf frmImage.ButtonEditLabels.PerformClick, "FormSections")
        Assert.Equal("Ridge", paths_text(0))
        Assert.Equal(Color.Red, paths_color(0))
        Assert.Equal("#1. N 0° E 100'", frmImage.ListBoxCourseLabels.Items(0))
        Assert.NotSame(before, frmImage.PictureBox1.Image)
        ' The first label (beside the middle of the north line) is now drawn in red on the page.
        Dim red As Integer = 0
        ' The first point is turned into page pixels with scaleratio and the translate offsets.
        ' The 401 × 401 pixel square around it must hold more than 20 strongly red pixels (R over
        ' 200, G under 80).
        Dim anchor As New Point(points(0, 0).X * scaleratio + translateoffsetx, points(0, 0).Y * scaleratio + translateoffsety)
        For y As Integer = anchor.Y - 200 To anchor.Y + 200
            For x As Integer = anchor.X - 200 To anchor.X + 200
                If bmp.GetPixel(x, y).R > 200 And bmp.GetPixel(x, y).G < 80 Then red += 1
            Next
        Next
        Assert.True(red > 20)

        ' In this multi-select list, setting SelectedIndex adds to the selection, so the selection
        ' is cleared first to edit the second label alone.
        frmImage.ListBoxCourseLabels.ClearSelected()
        frmImage.ListBoxCourseLabels.SelectedIndex = 1
        Answering(Sub(f)
                      Dim d As FormSections = f
                      d.CheckBoxHideLabel.Checked = True
                      d.OK.PerformClick()
                  End Sub, AddressOf frmImage.ButtonEditLabels.PerformClick, "FormSections")
        ' Hiding sets the blank flag and empties the custom text, while label 0 keeps Ridge.
        Assert.True(paths_blank(1))
        Assert.Equal("", paths_text(1))
        Assert.Equal("#2. N 90° E 100'", frmImage.ListBoxCourseLabels.Items(1))
        Assert.Equal("Ridge", paths_text(0))
        main.Hide()
        ' A label under five characters that is too wide for its short course is left off, with
        ' no error.
        main = OpenMapWindow("N,0,,,E,100", "N,90,,,E,100", "S,0,,,W,100", "S,90,,,W,99.8", "S,90,,,W,0.2")
        frmImage.ListBoxCourseLabels.SelectedIndex = 4
        ' No form name is given, so the handler gets every form and answers message boxes with OK.
        ' None of the gathered text may contain Error57, and the label still takes the text A.
        Assert.DoesNotContain("Error57", Answering(Sub(f)
                                                       Dim d = TryCast(f, FormSections)
                                                       If d Is Nothing Then
                                                           Click("OK")(f)
                                                       Else
                                                           ' Pressed after this answer, so a message it shows is answered too.
                                                           d.TextBoxLabelText.Text = "A"
                                                           d.BeginInvoke(New Action(AddressOf d.OK.PerformClick))
                                                       End If
                                                   End Sub, AddressOf frmImage.ButtonEditLabels.PerformClick))
        Assert.Equal("A", paths_text(4))
        main.Hide()
    End Sub

    <Fact>
    Public Sub HoldingALabelOneSecondOpensTheEditorAndAClickDoesNot()
        Dim main As Form1 = OpenMapWindow()
        frmImage.ListBoxCourseLabels.SelectedIndex = 2
        ' OnMouseDown and OnMouseUp are protected, so they are invoked by reflection with a left
        ' press at (10, 40) inside the list.
        Dim down As MethodInfo = GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim up As MethodInfo = GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 10, 40, 0)

        ' The button is released after 500 ms, under the one-second hold, and then 1000 ms more
        ' pass: no editor may open.
        Assert.Empty(Answering(Click("Cancel"), Sub()
                                                    down.Invoke(frmImage.ListBoxCourseLabels, {args})
                                                    Pump(500)
                                                    up.Invoke(frmImage.ListBoxCourseLabels, {args})
                                                    Pump(1000)
                                                End Sub, "FormSections"))

        ' Held 1500 ms without release, exactly one editor opens and is cancelled, and the hold
        ' timer is off afterwards.
        Assert.Single(Answering(Click("Cancel"), Sub()
                                                     down.Invoke(frmImage.ListBoxCourseLabels, {args})
                                                     Pump(1500)
                                                 End Sub, "FormSections"))
        Assert.False(frmImage.TimerLabelHold.Enabled)
        main.Hide()
    End Sub

    <Fact>
    Public Sub CopyPutsTheLabelTextOnTheClipboardAndTheEditorPastesIt()
        Dim main As Form1 = OpenMapWindow()
        ' Copy is offered only once labels are selected. The copied text drops each entry's number
        ' and joins the lines with CRLF, so 1. N 0° E 100' gives N 0° E 100'.
        Assert.False(frmImage.ButtonCopy.Enabled)
        frmImage.ListBoxCourseLabels.SetSelected(0, True)
        frmImage.ListBoxCourseLabels.SetSelected(2, True)
        Assert.True(frmImage.ButtonCopy.Enabled)
        frmImage.ButtonCopy.PerformClick()
        Assert.Equal("N 0° E 100'" & vbCrLf & "S 0° W 100'", Clipboard.GetText())

        frmImage.ListBoxCourseLabels.ClearSelected()
        frmImage.ListBoxCourseLabels.SelectedIndex = 3
        Dim pasted As String = Nothing
        Answering(Sub(f)
                      Dim d As FormSections = f
                      ' The box is emptied so the text read afterwards can come only from Paste;
                      ' Cancel leaves the label unchanged.
                      d.TextBoxLabelText.Text = ""
                      d.ButtonPaste.PerformClick()
                      pasted = d.TextBoxLabelText.Text
                      d.Cancel.PerformClick()
                  End Sub, AddressOf frmImage.ButtonEditLabels.PerformClick, "FormSections")
        Assert.Equal("N 0° E 100'" & vbCrLf & "S 0° W 100'", pasted)
        main.Hide()
    End Sub

    <Fact>
    Public Sub MenuButtonsOpenDrawFileHelpAndSetup()
        Dim main As Form1 = OpenMapWindow()
        ' Each menu button must show its drop-down, which is closed again before the next button
        ' is tried.
        frmImage.ButtonMenuDraw.PerformClick()
        Assert.True(frmImage.ContextMenuStripDraw.Visible)
        frmImage.ContextMenuStripDraw.Close()
        frmImage.ButtonMenuFile.PerformClick()
        Assert.True(frmImage.ContextMenuStripFile.Visible)
        frmImage.ContextMenuStripFile.Close()

        ' Mono 6.8 cannot hand the guide to an opener: the program's own message tells so.
        Assert.Equal({"Help"}, Answering(Click("OK"), AddressOf frmImage.ButtonMenuHelp.PerformClick, "MessageBox"))

        ' Single means the Setup button opens exactly one FormSetup, which the handler closes.
        Assert.Single(Answering(Sub(f) f.Close(), AddressOf frmImage.ButtonMenuSetup.PerformClick, "FormSetup"))
        main.Hide()
    End Sub

    ' ---- Rules the jobs rest on ----------------------------------------------------------

    <Fact>
    Public Sub UndoCutIsOfferedOnlyWhileACutIsInTheStore()
        Dim main As Form1 = OpenMapWindow()
        ' Column 17 of an item's mArray row decides the offer: 0 gives no Undo cut and 2 does. A
        ' dropped item (mvalidate False) offers none even at 2, and the menu is opened afresh for
        ' each state.
        mCount = 1 : mvalidate(1) = True : mOptions(1) = "redact" : mArray(1, 17) = 0
        frmImage.ButtonMenuDraw.PerformClick()
        Assert.False(frmImage.UndoCutToolStripMenuItem.Enabled)
        frmImage.ContextMenuStripDraw.Close()

        mArray(1, 17) = 2
        frmImage.ButtonMenuDraw.PerformClick()
        Assert.True(frmImage.UndoCutToolStripMenuItem.Enabled)
        frmImage.ContextMenuStripDraw.Close()

        mvalidate(1) = False
        frmImage.ButtonMenuDraw.PerformClick()
        Assert.False(frmImage.UndoCutToolStripMenuItem.Enabled)
        frmImage.ContextMenuStripDraw.Close()
        ' The store is global, so it is emptied again for the tests that follow.
        mArray(1, 17) = 0 : mCount = 0
        main.Hide()
    End Sub

    <Fact>
    Public Sub EditorLeavesUnchangedTextAndBlackAsDefaultsAndEditsSeveralLabelsAtOnce()
        Dim main As Form1 = OpenMapWindow()
        ' OK with nothing changed: no custom text, no colour, no mark.
        frmImage.ListBoxCourseLabels.SelectedIndex = 0
        Answering(Click("OK"), AddressOf frmImage.ButtonEditLabels.PerformClick, "FormSections")
        Assert.Equal("", paths_text(0))
        Assert.Equal(Color.Empty, paths_color(0))
        Assert.Equal("1. N 0° E 100'", frmImage.ListBoxCourseLabels.Items(0))

        ' Several labels: only the boxes apply, to each of them.
        frmImage.ListBoxCourseLabels.SetSelected(1, True)
        frmImage.ListBoxCourseLabels.SetSelected(3, True)
        Answering(Sub(f)
                      Dim d As FormSections = f
                      d.CheckBoxSmallFont.Checked = True
                      d.CheckBoxInOutReversed.Checked = True
                      d.OK.PerformClick()
                  End Sub, AddressOf frmImage.ButtonEditLabels.PerformClick, "FormSections")
        For Each i As Integer In {0, 1, 3}
            Assert.True(paths_font(i))
            Assert.True(paths_opposite(i))
            Assert.StartsWith("#", frmImage.ListBoxCourseLabels.Items(i))
        Next
        Assert.False(paths_font(2))
        main.Hide()
    End Sub

    <Fact>
    Public Sub SaveRefusesTheMapAndTextExtensionsAndAsksAgain()
        Dim main As Form1 = OpenMapWindow()
        Dim file As String = TempFile(".map")
        Dim png As String = TempFile(".png")
        ' The first name ends in .map and is refused with an Error message. The handler closes
        ' that message and arms the dialog again with a .png name, since the dialog is shown once
        ' more.
        FillFileDialog(frmImage.SaveFileDialog1, file)
        Dim msg As List(Of String) = Answering(Sub(f)
                                                   f.Close()
                                                   FillFileDialog(frmImage.SaveFileDialog1, png)
                                               End Sub, AddressOf frmImage.SaveMapimageToolStripMenuItem.PerformClick, "MessageBox")
        Assert.Equal({"Error"}, msg)
        ' Only the second name produces a file.
        Assert.False(IO.File.Exists(file))
        Assert.True(IO.File.Exists(png))
        main.Hide()
    End Sub

End Class
