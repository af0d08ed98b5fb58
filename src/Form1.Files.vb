' Loads and saves the map data for this form, and also handles closing, unit conversion, license
' checking and several menu actions. The two readers parse tab-separated text into the full data
' array arr, indexed (row, column), and into the on-screen text boxes f, indexed (column, row).
' Only rows 0 to 9 are copied into f, and toprecord ends as the index of the last data row read.
' openfile gets a path from a dialog, and openfile2 confirms overwriting unsaved work, reads the
' file and redraws. Shared form fields such as mapchanged, currentrow, toprecord,
' defaultfilenamedata and initdirdata carry state between these handlers and the save, close and
' edit paths.
Option Explicit On
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the older format, where each data line holds ten tab-separated columns (0 to 9). A
    ''' value of exactly "O" or "N" in any column becomes "P0" or "N0".
    ''' </summary>
    Public Sub readlegacyfile(ByVal filename As String)
        Try
            ' c counts the data rows read so far and is the row index for both arr and f.
            Dim c As Integer
            Dim h As Integer
            Dim fr As System.IO.StreamReader
            fr = New System.IO.StreamReader(filename)
            Dim r As String
            Dim a(10) As String
            Do While fr.Peek <> -1
                ' A Dim without an initializer inside a loop keeps its value from one pass to the
                ' next. Once a "~" line is seen, every later line is therefore treated as
                ' description text. A "*" line ends the data.
                Dim desc As Boolean
                r = fr.ReadLine
                If r.StartsWith("*") Then Exit Do
                If r.StartsWith("~") Then
                    desc = True
                    r = r.Substring(1)
                End If
                If desc = True Then
                    ' Description lines are appended to whatever the box already holds, one line
                    ' each.
                    TextBoxDescription.Text &= r & vbCrLf
                ElseIf r.Trim <> "" Then
                    ' A line with fewer than ten tab fields makes a(h) go out of range below, and
                    ' the Catch then shows the error message.
                    a = r.Split(ControlChars.Tab)
                    For h = 0 To 9
                        ' Only the first ten rows have text boxes. Later rows are stored in arr
                        ' alone.
                        If c < 10 Then
                            If a(h) = "O" Then
                                f(h, c).Text = "P0"
                            ElseIf a(h) = "N" Then
                                f(h, c).Text = "N0"
                            Else
                                f(h, c).Text = a(h)
                            End If
                        End If
                        If a(h) = "O" Then
                            arr(c, h) = "P0"
                        ElseIf a(h) = "N" Then
                            arr(c, h) = "N0"
                        Else
                            arr(c, h) = a(h)
                        End If
                    Next h
                    c += 1
                End If
            Loop
            fr.Close()
            ' With no data lines, c stays 0 and toprecord becomes -1, which realize treats as
            ' "nothing to draw".
            toprecord = c - 1
        Catch exception As Exception
            System.Windows.Forms.MessageBox.Show("Error reading legacy file.", "Error24", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the current map format. Tagged header lines (Des:, Azi:, Metrics:, Tilt:, ~) set the
    ''' form's options. Any line containing a tab is a data row of up to eleven columns. Other lines
    ''' are appended to the description. Only column 9 maps "O" and "N", here to "P1" and "N1".
    ''' </summary>
    Public Sub readmapfile(ByVal filename As String)
        Try
            Dim c As Integer
            Dim i As Integer
            Dim fr As System.IO.StreamReader
            fr = New System.IO.StreamReader(filename)
            Dim r As String
            Dim a(10) As String
            Dim description As String

            description = ""
            Do While fr.Peek <> -1
                r = fr.ReadLine
                If r.StartsWith("Des:") Then
                    ' Des: and ~ replace the description gathered so far instead of adding to it.
                    ' Untagged lines that come later are still appended.
                    description = r.Substring(4) & vbCrLf
                ElseIf r.StartsWith("Azi:") Then
                    r = r.Substring(4)
                    ' Val gives 0 for text it cannot read as a number, so "Azi:1" checks the box
                    ' and "Azi:" or "Azi:x" clears it. A change here raises
                    ' CheckBoxAzimuth_CheckedChanged, which sets TextBoxRotation to 0. A Tilt line
                    ' read afterwards therefore wins.
                    If Val(r) <> 0 Then
                        CheckBoxAzimuth.Checked = True
                    Else
                        CheckBoxAzimuth.Checked = False
                    End If
                ElseIf r.StartsWith("Metrics:") Then
                    r = r.Substring(8)
                    ' Setting SelectedIndex raises ComboBoxMetrics_SelectedIndexChanged, which
                    ' runs feetconversion and sets mapchanged. openfile2 clears mapchanged again
                    ' after the read.
                    ComboBoxMetrics.SelectedIndex = CInt(Val(r))
                ElseIf r.StartsWith("Tilt:") Then
                    TextBoxRotation.Text = r.Substring(5)
                    r = ""
                ElseIf r.StartsWith("~") Then
                    description = r.Substring(1) & vbCrLf
                ElseIf r.StartsWith("*") Then
                ElseIf r.IndexOf(ControlChars.Tab) > -1 Then
                    ' Two extra tabs let a line with only nine fields still supply columns 9 and
                    ' 10 as empty strings. For example, "a" plus eight tabs gives 9 fields, and
                    ' after padding it gives 11, so a(0) to a(10) all exist. A line with fewer
                    ' fields still ends in the Catch.
                    r = (r & vbTab) & vbTab
                    a = r.Split(ControlChars.Tab)
                    For i = 0 To 10
                        If c < 10 Then
                            If i = 9 And a(i) = "O" Then
                                f(i, c).Text = "P1"
                            ElseIf i = 9 And a(i) = "N" Then
                                f(i, c).Text = "N1"
                            Else
                                f(i, c).Text = a(i)
                            End If
                        End If
                        If i = 9 And a(i) = "O" Then
                            arr(c, i) = "P1"
                        ElseIf i = 9 And a(i) = "N" Then
                            arr(c, i) = "N1"
                        Else
                            arr(c, i) = a(i)
                        End If
                    Next i
                    c += 1
                Else
                    description &= r & vbCrLf
                End If
            Loop
            ' The box is always overwritten, so a file without description lines leaves it empty.
            TextBoxDescription.Text = description
            fr.Close()
            toprecord = c - 1
        Catch exception As Exception
            System.Windows.Forms.MessageBox.Show("Error reading map file.", "Error24", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' clearall runs before the dialog opens. DoEvents lets the cleared form repaint before the
    ''' modal dialog appears.
    ''' </summary>
    Public Sub openfile() Handles OpenToolStripMenuItem.Click
        clearall()
        Application.DoEvents()
        Try
            OpenFileDialog1.Filter = "Map Files (*.map)|*.map|All Files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = 1
            Try
                ' A failure to set the start folder is ignored, so the dialog simply opens in its
                ' default folder.
                OpenFileDialog1.InitialDirectory = initdirdata
            Catch myException As Exception
            End Try
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim filename As String = OpenFileDialog1.FileName
                updaterecentfiles(filename)
                openfile2(filename)
                ' openfile2 has stored the full path in currentfilename. This step replaces it
                ' with just the file name and remembers the folder for the next dialog.
                initdirdata = System.IO.Path.GetDirectoryName(filename)
                currentfilename = System.IO.Path.GetFileName(filename)
            End If
        Catch exception As Exception
            System.Windows.Forms.MessageBox.Show("In the Open File Dialog you must select the file, then click on the 'Open' button; do not double-click on the file name.", "Open File", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Reads a file into the form, asking first only when there are unsaved changes and more than
    ''' three rows (toprecord &gt; 2). A "No" answer leaves everything as it is.
    ''' </summary>
    Public Sub openfile2(ByVal filename As String)
        Dim continu As Boolean = False
        Dim message_text As String
        If mapchanged And toprecord > 2 Then
            message_text = "The current data has not been saved. Are you sure you want to overwrite the data? The action cannot be undone."
            If System.Windows.Forms.MessageBox.Show(message_text, "Load new file", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                continu = True
            End If
        Else
            continu = True
        End If
        If continu = True Then
            ' lastselectedscale is reset before reading so the redraw below starts from its
            ' initial scale.
            lastselectedscale = 0
            readmapfile(filename)
            currentfilename = filename
            mapchanged = False
            drawmap_prepare(False, False, False)
            ' Temporary ".tmp" files never become the default save or image name. For other files,
            ' "maps\lot.map" gives the image base "maps\lot".
            If System.IO.Path.GetExtension(filename) <> ".tmp" Then
                defaultfilenamedata = filename
                defaultfilenameimage = System.IO.Path.GetDirectoryName(filename) & "\" & System.IO.Path.GetFileNameWithoutExtension(filename)
            End If
        End If
    End Sub

    Private Sub MenuItemContextMenuClearRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemContextMenuClearRow.Click
        clearrow()
    End Sub

    ''' <summary>
    ''' Each grid text box carries its visible row index in Name and its column in Tag. The row
    ''' shown to the user is absolute and 1-based: Name "3" with the scroll bar at 10 shows "Data
    ''' row: 14".
    ''' </summary>
    Private Sub TextBoxData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxData.Enter
        Dim c1 As Integer = CInt(CDbl(CType(sender, TextBox).Name) + VScrollBar1.Value + 1)
        LabelRecordNr.Text = "Data row: " & c1
        ' Validation runs only when focus moves to a different row. It checks the row being left,
        ' using its absolute index (visible row plus scroll offset).
        If currentrow <> Val(CType(sender, TextBox).Name) Then
            Dim rnr As Integer = validaterow((currentrow + VScrollBar1.Value), "")
            ' A result of -1 sends focus back to column 5 of the row being left, without showing
            ' an error.
            If rnr = -1 Then
                f(5, currentrow).Focus()
                Exit Sub
            ElseIf rnr > 0 Then
                ' A positive result means the row is invalid. The error icon is placed beside that
                ' row, the user hears a beep, and focus returns to the row, so the new row is
                ' never entered.
                If currentrow >= 0 Then
                    Dim r3 As Integer = currentrow
                    ErrorProvider1.SetError(TextBoxError, errortext)
                    Beep()
                    TextBoxError.Top = f(5, currentrow).Top + Panel1.Top + 4

                    f(5, currentrow).Focus()
                    currentrow = r3
                    r = currentrow
                    Exit Sub
                End If
            End If
            ' The map is redrawn on every row change only while the record count stays within
            ' RealTimeUpdates. Beyond that, a red notice is painted directly onto the picture box
            ' instead.
            If toprecord <= RealTimeUpdates Then
                If datachanged = True Then
                    drawmap_prepare(False, False, False)
                End If
            Else
                Dim g As Graphics = PictureBox1.CreateGraphics
                g.DrawString("Please choose 'Map Redraw' option to update the map.", New Font(DefaultFontname, DefaultFontsize), New SolidBrush(Color.Red), 8, 200)
                g.Dispose()
            End If
        End If
        ' From here on the entered cell becomes current. The form-level fields c and r hold its
        ' column and visible row, and currentrecord holds its absolute row.
        currentrow = CInt(CType(sender, TextBox).Name)
        c = CInt(CType(sender, TextBox).Tag)
        r = CInt(CType(sender, TextBox).Name)
        currentrecord = r + VScrollBar1.Value

        ' The row highlight is repainted only when the row actually changed, not on moves within a
        ' row.
        If r <> last_r Then
            paintrectangle()
        End If

        CType(sender, TextBox).BackColor = clr2
        ' The cell text on entry is kept in prev_value and undotext, and the change flags are
        ' reset, so later edits can be compared with it.
        prev_value = CType(sender, TextBox).Text
        datachanged = False
        datavalidated = False
        undotext = f(c, r).Text
    End Sub

    ''' <summary>
    ''' Returns True when the program may close. Returns False when the current row is invalid or
    ''' the user declines to lose unsaved changes.
    ''' </summary>
    Public Function closeit() As Boolean
        ' With fewer than two records, End stops the program at once. No validation runs and no
        ' setup file is written.
        If toprecord < 1 Then
            End
        End If
        TextBoxUtility.Focus()
        If validaterow((currentrow + VScrollBar1.Value), "") > 0 Then
            f(5, currentrow).Focus()
            System.Windows.Forms.MessageBox.Show("Please correct the entry or click on the 'Clear' button. " & vbCrLf & errortext, "Close", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If mapchanged And toprecord > 2 Then
            If System.Windows.Forms.MessageBox.Show("The data has not been saved.  OK to close the program without saving the data?", "Close", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                Return False
            End If
        End If
        Try
            ' The recent files and the last data and image folders are written as a UTF-8 XML
            ' document to the path in setup2. The file is rewritten in full on each close.
            Dim xmlWriter As New XmlTextWriter(setup2, System.Text.Encoding.UTF8)
            xmlWriter.WriteStartDocument()
            xmlWriter.WriteStartElement("Setup")
            ' Element names are numbered from 0 like recentfiles, which Form1_Load reads them into.
            xmlWriter.WriteStartElement("RecentFile0")
            xmlWriter.WriteString(recentfiles(0))
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("RecentFile1")
            xmlWriter.WriteString(recentfiles(1))
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("RecentFile2")
            xmlWriter.WriteString(recentfiles(2))
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("RecentFile3")
            xmlWriter.WriteString(recentfiles(3))
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("InitdirData")
            xmlWriter.WriteString(initdirdata)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteStartElement("InitdirImage")
            xmlWriter.WriteString(initdirimage)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndDocument()
            xmlWriter.Flush()
            xmlWriter.Close()
        Catch error1 As Exception
            ' A failed setup write does not block closing.
            Return True
        End Try
        Application.DoEvents()
        Return True
    End Function

    ''' <summary>
    ''' Cancelling the Closing event keeps the form open whenever closeit returns False.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim cl As Boolean = closeit()
        If cl = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the grid to a .map file, but only after the current row passes validation. The dialog
    ''' is prefilled from the last data file used.
    ''' </summary>
    Public Sub savefile() Handles SaveToolStripMenuItem.Click
        TextBoxUtility.Focus()
        If validaterow((currentrow + VScrollBar1.Value), "") > 0 Then
            f(5, currentrow).Focus()
            System.Windows.Forms.MessageBox.Show("Please correct the data in the current row.  The file has not been saved." & vbCrLf & errortext, "Save", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim filename As String
        Dim extension As String
        SaveFileDialog1.Filter = "Map Files (*.map)|*.map|All Files (*.*)|*.*"
        SaveFileDialog1.AddExtension = False
        SaveFileDialog1.FilterIndex = 1
        Try
            SaveFileDialog1.InitialDirectory = initdirdata
        Catch myException As Exception
        End Try
        SaveFileDialog1.FileName = ""
        If defaultfilenamedata <> "" Then
            SaveFileDialog1.FileName = System.IO.Path.GetFileName(defaultfilenamedata)
            SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(defaultfilenamedata)
            extension = System.IO.Path.GetExtension(defaultfilenamedata)
            If extension <> "" Then
                extension = extension.ToLower
                ' A remembered name with a non-.map extension preselects the "All Files" filter so
                ' the dialog keeps that extension visible.
                If extension <> ".map" Then
                    SaveFileDialog1.FilterIndex = 2
                End If
            End If
        End If

        ' The dialog reopens until it gets an acceptable name or is cancelled. "lot" becomes
        ' "lot.map". "LOT.PNG" is refused because the check is done on the lowercased extension.
        ' "lot.txt" is accepted as typed.
        Do While True 'validate filename
            If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            filename = SaveFileDialog1.FileName
            extension = System.IO.Path.GetExtension(filename)
            If extension = "" Then
                filename &= ".map"
                Exit Do
            Else
                extension = extension.ToLower
                If extension = ".png" Or extension = ".bmp" Or extension = ".tif" Or
                    extension = ".tiff" Or extension = ".gif" Or extension = ".jpg" Or extension = ".jpeg" Or extension = ".pdf" Then
                    System.Windows.Forms.MessageBox.Show("Graphics extension names are not allowed for the data file.  Use .map as an extension.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Exit Do
                End If
            End If
        Loop

        writemapfile(filename)
        Application.DoEvents()
        updaterecentfiles(filename)
        initdirdata = System.IO.Path.GetDirectoryName(filename)
        ' The image base name is set only if none exists yet. The data file name is always
        ' updated.
        If defaultfilenameimage = "" Then
            defaultfilenameimage = System.IO.Path.GetDirectoryName(filename) & "\" & System.IO.Path.GetFileNameWithoutExtension(filename)
        End If
        defaultfilenamedata = filename
    End Sub

    ''' <summary>
    ''' Azimuth mode disables column 4 on every visible row, and rotation is forced to 0 and locked.
    ''' The checkbox is tinted with a semi-transparent red (alpha 96) while the mode is on. Turning
    ''' the mode off re-enables both, but rotation keeps its 0.
    ''' </summary>
    Private Sub CheckBoxAzimuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAzimuth.CheckedChanged
        If CheckBoxAzimuth.Checked = True Then
            Azimuth = True
            For r As Integer = 0 To nr_rows
                f(4, r).Enabled = False
            Next r
            TextBoxRotation.Text = 0
            TextBoxRotation.Enabled = False
            CheckBoxAzimuth.BackColor = Color.FromArgb(96, 255, 0, 0)
        Else
            Azimuth = False
            For r As Integer = 0 To nr_rows
                f(4, r).Enabled = True
            Next r
            CheckBoxAzimuth.BackColor = BackColor
            TextBoxRotation.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Converts measurement columns 5 to 7 into feet after confirmation, in both arr (rows 0 to
    ''' toprecord) and the visible boxes (rows 0 to nr_rows). ratio is the number of feet per source
    ''' unit.
    ''' </summary>
    Public Sub convert(ByVal m As String)
        Dim message_text As String = "This option converts the measurement data of ALL the rows. The option must only be run once, after all " & _
            "entries are made.  All measurement values will be converted to feet at a conversion ratio of "
        Dim ratio As Single
        If m = "varas" Then
            ratio = 2.77778 'feet
            message_text &= "one Vara to 33 1/3 Inches (Texas standard).  "
        ElseIf m = "chains" Then
            ratio = 66 'feet
            message_text &= "one Chain to 66 feet.  "
        ElseIf m = "perches" Then
            ratio = 16.5 'feet
            message_text &= "one Perch to 16.5 feet.  "
        ElseIf m = "furlongs" Then
            ratio = 660.0 'feet
            message_text &= "one Furlong to 660 feet.  "
        End If
        message_text &= "The action cannot be undone, so it is recommended that you save the data before you run the conversion.  OK to run the conversion now?"

        If System.Windows.Forms.MessageBox.Show(message_text, "Conversion from Varas to Feet", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim ratio_f As Single
        Try
            For r1 As Integer = 0 To toprecord
                For c1 As Integer = 5 To 7
                    ratio_f = CSng(Val(arr(r1, c1)))
                    ' Only positive values are scaled, so blanks, zeros and text are left
                    ' untouched. For example, 10 chains becomes "660.00", and 3 varas becomes
                    ' 8.33334, formatted as "8.33".
                    If ratio_f > 0.0 Then
                        arr(r1, c1) = ((ratio_f * ratio).ToString("0.00"))
                    End If
                Next c1
            Next r1

            For r1 As Integer = 0 To nr_rows
                For c1 As Integer = 5 To 7
                    ratio_f = CSng(Val(f(c1, r1).Text))
                    If ratio_f > 0.0 Then
                        f(c1, r1).Text = ((ratio_f * ratio).ToString("0.00"))
                    End If
                Next c1
            Next r1
            ' Selecting index 0 raises ComboBoxMetrics_SelectedIndexChanged, which runs
            ' feetconversion and marks the map as changed.
            ComboBoxMetrics.SelectedIndex = 0 ' For feet
        Catch exception As Exception
            System.Windows.Forms.MessageBox.Show(exception.Message, "Error25", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Checks licensecode against code1 and code2. Any failed check sets demo mode and clears the
    ''' stored code, and only a code that passes every check clears demoversion.
    ''' </summary>
    Public Sub checklicense(ByVal code1 As Integer, ByVal code2 As Integer)
        Dim localcode As String = licensecode
        Dim d As Integer
        Dim b(9) As Integer
        If localcode.Length < 12 Then
            demoversion = True
            licensecode = ""
            System.Windows.Forms.MessageBox.Show("You have entered an incorrect license code.  System reverts back to Demo mode*.", "Error26", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Text after a hyphen is split off, and only the part before the hyphen is checked. A
        ' hyphen at index 0 or 1 is not treated as a separator.
        Dim posh As Integer = localcode.IndexOf("-")
        Dim name1 As String
        If posh > 1 Then
            name1 = localcode.Substring(posh + 1).Trim
            localcode = localcode.Substring(0, posh)
        End If
        For i As Integer = 0 To 7
            ' Asc minus 65 maps "A" to 0, "B" to 1 and so on for the first eight characters. Each
            ' value is weighted by code1 and summed.
            b(i) = Asc(localcode.Substring(i, 1)) - 65
            d = d + b(i) * code1

        Next i
        d = d - b(3) * 3
        d = 1500 + d
        ' Characters 8 to 11 must be the exact decimal text of the computed sum. Leading zeros or
        ' extra digits therefore fail.
        If localcode.Substring(8, 4) <> d.ToString Then
            demoversion = True
            licensecode = ""
            System.Windows.Forms.MessageBox.Show("You have entered an incorrect license code.  System reverts back to Demo mode**.", "Error27", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The second check parses characters 15 to 23 as a number. Its remainder modulo code2 must
        ' equal the three digits at 12 to 14, minus 100.
        Dim a As Long = CLng(localcode.Substring(15, 9))
        Dim c As Integer = CInt(CDbl(localcode.Substring(12, 3)) - 100)
        If (a Mod code2) <> c Then
            demoversion = True
            licensecode = ""
            System.Windows.Forms.MessageBox.Show("You have entered an incorrect license code.  System reverts back to Demo mode***.", "Error28", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        demoversion = False
    End Sub

    Public Sub go2Setup()
        ' A new setup form is created for each call and shown modally, so this method returns only
        ' after it closes.
        frmSetup = New FormSetup()
        frmSetup.ShowDialog()
    End Sub

    Public Sub go2Help() Handles HelpToolStripMenu.Click
        Dim filename As String
        ' The user guide is expected beside the executable. Any exception while starting it shows
        ' the message below instead.
        filename = Application.StartupPath & "\Mapdraw_user_guide.pdf"
        Try
            Dim appStart As New Process
            appStart.StartInfo.FileName = filename
            appStart.Start()
            Exit Sub
        Catch e As Exception
            System.Windows.Forms.MessageBox.Show("Cannot find " & filename & " file, or a PDF viewer is not available.  Please download the file from www.mapvendor.example/manuals.html. ", "Help", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds the final map in a separate image window. If that window is already visible, it is
    ''' only brought to the front.
    ''' </summary>
    Public Sub realize() Handles FinishmapToolStripMenuItem.Click
        If frmImage.Visible Then
            Dim message_text As String = "The realized map window is already open.  Please press OK button to bring the window to the fore, then, if you wish, press " & _
                "the 'Realize map' button again to realize an updated map."
            System.Windows.Forms.MessageBox.Show(message_text, "Finalize map", MessageBoxButtons.OK, MessageBoxIcon.Information)
            frmImage.BringToFront()
            Exit Sub
        End If
        mCount = 0
        If toprecord < 0 Then
            Exit Sub
        End If
        Try
            mCount = 0
            ' The per-path arrays are recreated with 1000 entries each (indices 0 to 999), so
            ' nothing from an earlier run carries over.
            paths_color = New System.Drawing.Color(999) {}
            paths_blank = New Boolean(999) {}
            paths_opposite = New Boolean(999) {}
            paths_text = New String(999) {}
            paths_font = New Boolean(999) {}
            ' A False result from drawmap_prepare stops here, before any image window is created.
            Dim b As Boolean = drawmap_prepare(True, True, False)
            If b = False Then Exit Sub
            Application.DoEvents()
            frmImage = New FormImage
            frmImage.ButtonBack.Enabled = True
            frmImage.ButtonEditLabels.Enabled = True
            frmImage.SaveCourseLabelListToolStripMenuItem.Enabled = True
            frmImage.Show()
            drawcoursetable()
            ' Automatic section labels are drawn only when Labels is below 3.
            If Labels < 3 Then
                frmImage.drawsections_auto("")
            End If
            removecoursetable = False
        Catch exception As Exception
            System.Windows.Forms.MessageBox.Show(exception.Message, "Error39", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MenuItemFinalize_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        realize()
    End Sub

    ''' <summary>
    ''' Returns the complement of an angle to 90 degrees as {degrees, minutes, seconds}, working in
    ''' whole seconds (324000 = 90 × 3600). For 10,40,25: 38425 s, then 324000 − 38425 = 285575,
    ''' which gives 79 degrees, 1175 s left, 19 minutes and 35 seconds. CInt rounds any fractional
    ''' input seconds first.
    ''' </summary>
    Public Function convert_reciprocal(ByVal deg As Single, ByVal min As Single, ByVal sec As Single) As Array
        Dim angle_sec As Integer = CInt(deg * 3600 + min * 60 + sec)
        angle_sec = 324000 - angle_sec
        Dim angl(2) As Integer
        angl(0) = CInt(Int(angle_sec / 3600))
        angle_sec = angle_sec - angl(0) * 3600
        angl(1) = CInt(Int(angle_sec / 60))
        angl(2) = angle_sec - angl(1) * 60
        Return angl
    End Function

    Private Sub ComboBoxMetrics_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMetrics.SelectedIndexChanged
        ' The combo's index and its display text are both kept, then feetconversion runs, the info
        ' text is cleared and the map is marked as changed.
        metrics = ComboBoxMetrics.SelectedIndex
        metrics_str = CStr(ComboBoxMetrics.SelectedItem)
        feetconversion()
        TextBoxInfo.Text = ""
        mapchanged = True
    End Sub

    Private Sub CalculateCounterangle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateCounterangle.Click
        Try
            Dim s As String
            Dim message_text As String = "This calculation returns the 90-degree reciprocal (counter-angle).  "
            message_text &= "For example the reciprocal of 10 degrees, 40 minutes would be 79 degrees, 20 minutes.  "
            message_text &= vbCrLf & vbCrLf & "Enter the angle to be converted in the following format: 10,40,25"
            ' An empty or cancelled InputBox returns "", which ends the handler.
            s = InputBox(message_text, "Angle Reciprocal")
            If s.Trim = "" Then Exit Sub
            Dim u(2) As String
            Dim degs() As Integer
            ' The extra commas make sure Split yields at least three elements, so u(2) always
            ' exists. Any conversion error is swallowed by the empty Catch, and no result is
            ' shown.
            s &= ",,,"
            u = s.Split(CChar(","))
            degs = CType(convert_reciprocal(CSng(u(0)), CSng(u(1)), CSng(u(2))), Integer())
            System.Windows.Forms.MessageBox.Show(CStr(degs(0)) & "," & CStr(degs(1)) & "," & CStr(degs(2)), "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
        End Try
    End Sub


End Class
