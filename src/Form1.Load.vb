' Sets up the main window at load time: it builds a grid of text boxes that acts as a scrolling
' window onto the record array arr, lays out the panels around it, and restores user settings and
' recent files from XML files. Each grid box f(column, row) shows arr(row + VScrollBar1.Value,
' column). doscroll copies that window from arr into the boxes, and textboxdata_Leave writes an
' edited box back to arr. paintrectangle highlights the selected grid row r and restores the row
' it highlighted last. insertrow shifts records down in arr and then redraws the grid through
' doscroll.
Option Explicit On
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Resources
Imports System.IO.File
Imports System.IO.FileInfo
Imports System.Diagnostics.Process
Imports Microsoft.VisualBasic

Imports System.Data
Imports System.Data.DataTable
Imports O2S.Components.PDFRender4NET

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. The grid, the layout, the settings and the helper forms must
    ''' all exist before any other handler here uses f, arr or the shared pens and fonts.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim columnwidth(,) As Integer
        Dim clrbutton As Color
        Dim dash1 As Drawing2D.DashStyle

        ' setting resolution
        Dim screen_size As Size = Screen.PrimaryScreen.WorkingArea.Size
        frmMain = Me
        appname = "Daldanor Mapdraw "
        If screen_size.Width < 950 Or screen_size.Height < 700 Then MessageBox.Show("Mapdraw works well only with screen sizes of at least 1024x768.  For smaller screen sizes, see user guide 'Small Screen Size' section.", "Screen Size", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Text = appname
        Me.Left = 0
        Me.Top = 0
        clrbutton = Color.FromKnownColor(KnownColor.Control)
        ' A darker shade of the system control colour, at 85% of each channel, used for ordinary
        ' grid cells and the panel background.
        clr1a = Color.FromArgb(clrbutton.R * 0.85, clrbutton.G * 0.85, clrbutton.B * 0.85)
        clr1b = Color.FromKnownColor(KnownColor.Control)
        Panel1.AutoScroll = True
        ' Placed above the visible area with the first tab index, so it can take focus without
        ' being seen; doscroll relies on this.
        TextBoxUtility.Top = -100
        TextBoxUtility.TabIndex = 0
        TextBoxData.Visible = False
        VScrollBar1.Maximum = maxscroll
        Panel1.AutoScroll = False
        ' The array bounds set elsewhere decide the grid size: nr_columns + 1 columns and nr_rows
        ' + 1 visible rows.
        maxrecords = arr.GetUpperBound(0)
        nr_columns = f.GetUpperBound(0)
        nr_rows = f.GetUpperBound(1)
        Panel1.BackColor = clr1a
        bmpsize.Width = 2550
        bmpsize.Height = 3300
        ' With Integer fields these are 850 and 1100.
        w = bmpsize.Width / 3
        h = bmpsize.Height / 3
        ' column positions
        ReDim columnwidth(29, 5)
        columnwidth(0, 0) = 20
        columnwidth(1, 0) = 40
        columnwidth(2, 0) = 40
        columnwidth(3, 0) = 40
        columnwidth(4, 0) = 20
        columnwidth(5, 0) = 52
        columnwidth(6, 0) = 52
        columnwidth(7, 0) = 52
        columnwidth(8, 0) = 20
        columnwidth(9, 0) = 20
        columnwidth(10, 0) = 32
        columnwidth(0, 1) = 5
        ' Each left edge is the previous left edge plus the previous width, minus 1 so
        ' neighbouring borders overlap, or plus 8 to leave a gap. Worked through: 5, 24, 63, 102,
        ' 141, then +8 gives 169, 229, then 280, 331, then 359 and 387.
        columnwidth(1, 1) = columnwidth(0, 1) + columnwidth(0, 0) - 1
        columnwidth(2, 1) = columnwidth(1, 1) + columnwidth(1, 0) - 1
        columnwidth(3, 1) = columnwidth(2, 1) + columnwidth(2, 0) - 1
        columnwidth(4, 1) = columnwidth(3, 1) + columnwidth(3, 0) - 1
        columnwidth(5, 1) = columnwidth(4, 1) + columnwidth(4, 0) + 8
        columnwidth(6, 1) = columnwidth(5, 1) + columnwidth(5, 0) + 8
        columnwidth(7, 1) = columnwidth(6, 1) + columnwidth(6, 0) - 1
        columnwidth(8, 1) = columnwidth(7, 1) + columnwidth(7, 0) - 1
        columnwidth(9, 1) = columnwidth(8, 1) + columnwidth(8, 0) + 8
        columnwidth(10, 1) = columnwidth(9, 1) + columnwidth(9, 0) + 8
        Label1.Width = columnwidth(0, 0)
        Label2.Width = columnwidth(1, 0)
        Label3.Width = columnwidth(2, 0)
        Label4.Width = columnwidth(3, 0)
        Label5.Width = columnwidth(4, 0)
        Label6.Width = columnwidth(5, 0)
        Label7.Width = columnwidth(6, 0)
        Label8.Width = columnwidth(7, 0)
        Label9.Width = columnwidth(9, 0)
        Label1.Left = columnwidth(0, 1)
        Label2.Left = columnwidth(1, 1)
        Label3.Left = columnwidth(2, 1)
        Label4.Left = columnwidth(3, 1)
        Label5.Left = columnwidth(4, 1)
        Label6.Left = columnwidth(5, 1)
        Label7.Left = columnwidth(6, 1)
        Label8.Left = columnwidth(7, 1)
        Label9.Left = columnwidth(8, 1)
        Label10.Left = columnwidth(9, 1)
        Label7.BackColor = clr1b
        Label8.BackColor = clr1b
        Label9.BackColor = clr1b
        Label7.Width = columnwidth(6, 0) + 3
        Label8.Width = columnwidth(7, 0) + 3
        Label9.Width = columnwidth(8, 0)
        Label1.Text = "N" & vbCrLf & "S"
        Label2.Text = "Deg"
        Label3.Text = "Min"
        Label4.Text = "Sec"
        Label5.Text = "E" & vbCrLf & "W"
        Label6.Text = "Distance"
        Label7.Text = "Chord"
        Label8.Text = "Radius"
        Label9.Text = "L" & vbCrLf & "R"
        Label10.Text = "--- Tags ---"
        ' The curve caption spans the Chord and Radius headers, starting at Chord's left edge.
        LabelCurve.Left = Label7.Left
        LabelCurve.Top = 2
        LabelCurve.Width = 96
        LabelCurve.BackColor = clr1b
        Dim j, i As Integer

        For j = 0 To nr_columns
            For i = 0 To nr_rows
                f(j, i) = New System.Windows.Forms.TextBox
                Dim location2 As New Point
                location2.X = columnwidth(j, 1)
                ' Rows step by fieldheight - 2, so adjacent boxes overlap by two pixels. Row 3,
                ' for example, starts at headervalue + 3 * (fieldheight - 2).
                location2.Y = headervalue + i * (fieldheight - 2)
                f(j, i).Location = location2
                f(j, i).Width = columnwidth(j, 0)
                f(j, i).Height = fieldheight
                ' Columns 6 to 8 (chord, radius, left/right) get the lighter colour so the curve
                ' fields stand apart. paintrectangle restores the same colours.
                If j = 6 Or j = 7 Or j = 8 Then
                    f(j, i).BackColor = clr1b
                Else
                    f(j, i).BackColor = clr1a
                End If
                f(j, i).BorderStyle = BorderStyle.FixedSingle
                f(j, i).Tag = j & "," & i

                ' The N/S, E/W and L/R columns take a single upper-case character and are
                ' read-only, so typing cannot change them directly.
                Select Case j
                    Case 0 ' N-S
                        f(j, i).CharacterCasing = CharacterCasing.Upper
                        f(j, i).TextAlign = HorizontalAlignment.Center
                        f(j, i).MaxLength = 1
                        f(j, i).ReadOnly = True
                    Case 4 ' E-W
                        f(j, i).CharacterCasing = CharacterCasing.Upper
                        f(j, i).TextAlign = HorizontalAlignment.Center
                        f(j, i).MaxLength = 1
                        f(j, i).ReadOnly = True
                    Case 8 ' L-R
                        f(j, i).CharacterCasing = CharacterCasing.Upper
                        f(j, i).TextAlign = HorizontalAlignment.Center
                        f(j, i).MaxLength = 1
                        f(j, i).ReadOnly = True
                    Case 9
                End Select
                ' This replaces the "j,i" tag: in the end Tag holds only the column index and Name
                ' the grid row index. textboxdata_Leave reads both to find the arr cell.
                f(j, i).Tag = j
                f(j, i).Name = i.ToString
                f(j, i).Visible = True
                AddHandler f(j, i).Enter, AddressOf TextBoxData_Enter
                AddHandler f(j, i).Leave, AddressOf textboxdata_Leave
                AddHandler f(j, i).MouseDown, AddressOf TextBoxData_MouseDown
                AddHandler f(j, i).KeyDown, AddressOf textboxdata_KeyDown
                AddHandler f(j, i).KeyPress, AddressOf TextBoxData_KeyPress
                AddHandler f(j, i).Validating, AddressOf TextBoxData_Validating
                AddHandler f(j, i).TextChanged, AddressOf TextBoxData_TextChanged
                AddHandler f(j, i).MouseMove, AddressOf TextBoxData_MouseMove
                Panel1.Controls.Add(f(j, i))
            Next i
            ' After the last column this is that column's right edge plus 3, measured from the
            ' first column's left edge of 5. It sets Panel1's width.
            leftmost = columnwidth(j, 1) + columnwidth(j, 0) + 3 - columnwidth(0, 1)
        Next j

        Panel1.Location = New Point(16, 104)
        PictureBox1.Top = 104
        PictureBox1.Left = 488
        GroupBox1.Left = 488
        GroupBox1.Top = PictureBox1.Top + PictureBox1.Height + 8
        GroupBox1.Width = 360
        Panel2.Top = Panel1.Top + Panel1.Height
        Panel3.Top = Panel2.Top + Panel2.Height + 16
        LabelRecordNr.Top = 80
        LabelRecordNr.Left = 16
        TextBoxInfo.Top = TextBoxDescription.Top + TextBoxDescription.Height + 8
        LabelError.Top = 80
        ButtonRedraw.Top = 72
        ButtonRealize.Top = 72
        ButtonRedraw.Left = 488
        ButtonRealize.Left = 700
        ' The height runs to the bottom of the last grid row plus a margin. The scroll bar then
        ' fills the height below the header.
        Panel1.Size = New Size(leftmost + 28, f(0, nr_rows).Top + fieldheight + 4)
        VScrollBar1.Location = New Point(Panel1.Size.Width - 22, headervalue)
        VScrollBar1.Size = New Size(16, Panel1.Size.Height - headervalue - 5)
        Panel2.Size = New Size(Panel1.Size.Width + 20, 56)
        Panel2.Location = New Point(Panel1.Location.X, Panel1.Location.Y + Panel1.Size.Height + 6)
        ' The per-user data folder holds backups, the last project and setup1/setup2. The
        ' all-users folder holds setup3. Both are created if they are missing.
        Dim InitDir1 As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\DaldanorApps\Mapdraw"
        If Not System.IO.Directory.Exists(InitDir1) Then System.IO.Directory.CreateDirectory(InitDir1)
        Dim InitDir2 As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\DaldanorApps\Mapdraw"
        If Not System.IO.Directory.Exists(InitDir2) Then System.IO.Directory.CreateDirectory(InitDir2)
        tempfile1 = InitDir1 & "\backup1.xml"
        tempfile2 = InitDir1 & "\backup2.xml"
        lastproject = InitDir1 & "\lastproject.xml"
        setup1 = InitDir1 & "\setup1.xml"
        setup2 = InitDir1 & "\setup2.xml"
        setup3 = InitDir2 & "\setup3.xml"

        ' A setup3.xml next to the executable takes precedence over the all-users copy.
        If System.IO.File.Exists(Application.StartupPath & "\setup3.xml") = True Then
            setup3 = Application.StartupPath & "\setup3.xml"
        End If
        Try
            ' When the backup file was created more than 24 hours ago, both backup menu items are
            ' disabled; a file 30 hours old, for example, disables them. Any error while checking
            ' leaves the menus unchanged.
            If System.IO.File.Exists(tempfile1) = True Then
                Dim n1 As DateTime = My.Computer.FileSystem.GetFileInfo(tempfile1).CreationTime
                If (DateTime.Now() - n1).TotalHours > 24 Then
                    ToolStripMenuOpenBackup.Enabled = False
                    ToolStripMenuItemBeforeLastBackup.Enabled = False
                End If
            End If
        Catch ex As Exception
        End Try
        ComboBoxMetrics.Items.Add("Feet")
        ComboBoxMetrics.Items.Add("Meters")
        ComboBoxMetrics.Items.Add("Chains/Links")
        ComboBoxMetrics.Items.Add("Varas")
        ComboBoxMetrics.Items.Add("Rods/Perches")

        ' The licence code is read from setup3 only in demo mode when nothing is preregistered.
        ' Any read error leaves licensecode as it was.
        If demoversion = True And preregistered = "" Then
            Try
                Dim ds As New System.Data.DataSet
                Dim dr As DataRow
                Dim dt As DataTable
                Dim recordSelected As DataRow()
                ds.ReadXml(setup3)
                dt = ds.Tables(0)
                ' Select("True") returns every row, so when there are several rows the last one's
                ' values are kept.
                recordSelected = dt.Select("True")
                For Each dr In recordSelected
                    licensecode = dr("Lic")
                Next
                ds.Clear()
            Catch ex As Exception
            End Try
        End If

        Try
            If System.IO.File.Exists(setup1) = True Then
                Dim ds As New System.Data.DataSet
                Dim dr As DataRow
                Dim dt As DataTable
                Dim recordSelected As DataRow()
                ' If the file is malformed or a column is missing, the exception is swallowed.
                ' Settings assigned before the failing column keep their new values, and the rest
                ' keep their defaults.
                ds.ReadXml(setup1)
                dt = ds.Tables(0)
                recordSelected = dt.Select("True")
                For Each dr In recordSelected
                    Azimuth = dr("Azimuth")
                    Coursetable = dr("CourseTable")
                    Labels = dr("Labels")
                    ShowAcres = dr("ShowAcres")
                    ShowScale = dr("ShowScale")
                    corners = dr("Corners")
                    ThickLines = dr("ThickLines")
                    RealTimeUpdates = dr("RealTimeUpdates")
                    DefaultFontname = dr("FontName")
                    DefaultFontsize = dr("FontSize")
                    calibration = dr("Calibration")
                    metrics = dr("Metrics")
                    metrics_str = ComboBoxMetrics.SelectedItem
                    disclaimer = dr("Disclaimer")
                    disclaimertext = dr("DisclaimerText")
                    promptScale = dr("PromptScale")
                Next
                ds.Clear()
            End If
        Catch ex As Exception
        End Try
        Try
            If System.IO.File.Exists(setup2) = True Then
                Dim ds As New System.Data.DataSet
                Dim dr As DataRow
                Dim dt As DataTable
                Dim recordSelected As DataRow()
                ' Recent-file entries are captioned in the menu only when they are non-empty,
                ' numbered 1 to 4.
                ds.ReadXml(setup2)
                dt = ds.Tables(0)
                recordSelected = dt.Select("True")
                For Each dr In recordSelected
                    initdirdata = dr("InitdirData")
                    initdirimage = dr("InitdirImage")
                    recentfiles(0) = dr("RecentFile0")
                    recentfiles(1) = dr("RecentFile1")
                    recentfiles(2) = dr("RecentFile2")
                    recentfiles(3) = dr("RecentFile3")
                Next
                ' The File menu shows the loaded names as updaterecentfiles captions them.
                If recentfiles(0) <> "" Then RecentFile1.Text = "1. " & recentfiles(0)
                If recentfiles(1) <> "" Then RecentFile2.Text = "2. " & recentfiles(1)
                If recentfiles(2) <> "" Then RecentFile3.Text = "3. " & recentfiles(2)
                If recentfiles(3) <> "" Then RecentFile4.Text = "4. " & recentfiles(3)
                ds.Clear()
            End If
        Catch ex As Exception
        End Try
        ' These SelectedIndex assignments sit outside any Try. metrics, Labels and Coursetable
        ' must therefore be valid indexes into the lists they select from, or the rest of the load
        ' is aborted. metrics_str is read only after the index is set, so it holds the chosen
        ' unit's text.
        ComboBoxMetrics.SelectedIndex = metrics
        metrics_str = ComboBoxMetrics.SelectedItem
        ComboBoxLabels.Items.Add("Number and text")
        ComboBoxLabels.Items.Add("Text-only")
        ComboBoxLabels.Items.Add("Numbers-only")
        ComboBoxLabels.Items.Add("None")
        ComboBoxLabels.SelectedIndex = Labels
        ComboBoxRef.Items.Add("Reference list bottom")
        ComboBoxRef.Items.Add("Reference list vertical")
        ComboBoxRef.Items.Add("No reference list")
        ComboBoxRef.SelectedIndex = Coursetable
        ' A preregistered value always means full mode. Otherwise a stored licence code goes to
        ' checklicense, and with neither the program stays in demo mode.
        If preregistered = "" Then
            If licensecode <> "" Then
                checklicense(17, 53)
            Else
                demoversion = True
            End If
        Else
            demoversion = False
        End If
        ' In full mode the registration menu and demo button are switched off.
        If Not demoversion Then
            RegistrationToolStrip.Enabled = False
            ButtonDemo.Visible = False
        End If
        CheckBoxThickLines.Checked = ThickLines
        CheckBoxAzimuth.Checked = Azimuth
        CheckBoxPromptScale.Checked = promptScale
        ComboBoxRef.SelectedIndex = Coursetable
        ComboBoxLabels.SelectedIndex = Labels
        CheckBoxShowAcres.Checked = ShowAcres
        CheckBoxShowScale.Checked = ShowScale
        TextBoxError.Width = 1
        TextBoxError.Height = 1
        TextBoxError.BackColor = Color.FromKnownColor(KnownColor.Control)
        TextBoxError.Left = 0
        createcontextmenus()
        newload = True
        f(6, 0).BringToFront()
        f(7, 0).BringToFront()
        f(8, 0).BringToFront()
        Me.Height = Panel3.Top + Panel3.Height + 50
        Me.Width = PictureBox1.Left + PictureBox1.Width + 30
        Dim upper_window As Size
        upper_window.Width = Me.Width
        upper_window.Height = Me.Height
        ' The computed size becomes the window's upper limit, so the form cannot be enlarged past
        ' its laid-out contents.
        Me.MaximumSize = upper_window
        ' end general initialization
        '
        ' setting up frmImage
        frmImage = New FormImage
        frmcurb = New FormCurbedText
        frmtextinput = New FormTextInput
        frmAdj = New FormAdjustment
        frmInput = New FormInput
        frmRotation = New FormRotation
        frmConfirmation = New FormConfirmation()
        frmChoice = New FormChoice()
        frmresize = New FormResize
        frmShapes = New FormShapes
        Paint_Pen2 = New Pen(Drawing.Color.Black, 1)
        Paint_brush = New SolidBrush(System.Drawing.Color.Black)
        ' A red, dotted, two-pixel pen kept for drawing.
        drawingpen = New Pen(System.Drawing.Color.Red, 2)
        dash1 = Drawing2D.DashStyle.Dot
        drawingpen.DashStyle = dash1
        ' Built from the font name and size restored from setup1, or from their defaults when no
        ' setup was read.
        MainFont = New Font(DefaultFontname, DefaultFontsize, DefaultFontstyle)
        GroupBox1.Width = PictureBox1.Width
    End Sub
    ''' <summary>
    ''' Colours the sender with the highlight colour clr3.
    ''' </summary>
    Private Sub textboxdata_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tb As TextBox = CType(sender, TextBox)
        tb.BackColor = clr3
    End Sub
    ''' <summary>
    ''' Restores the normal colours of the row in last_r, then paints every box of row r with clr3
    ''' and stores r in last_r so the next call can undo it. In azimuth mode the N/S and E/W boxes
    ''' of that row use a lighter colour instead. Any error shows a message box.
    ''' </summary>
    Public Sub paintrectangle()
        Dim i As Integer
        Try
            If last_r <> -1 Then
                For i = 0 To nr_columns
                    If i = 6 Or i = 7 Or i = 8 Then
                        f(i, last_r).BackColor = clr1b
                    Else
                        f(i, last_r).BackColor = clr1a
                    End If
                Next
            End If
            If r >= 0 And r <= nr_columns Then
                For i = 0 To nr_columns
                    f(i, r).BackColor = clr3
                Next
                last_r = r
            End If
            If Azimuth = True Then
                If r >= 0 Then
                    f(0, r).BackColor = Color.FromKnownColor(KnownColor.ControlLight)
                    f(4, r).BackColor = Color.FromKnownColor(KnownColor.ControlLight)
                End If
            End If
        Catch
            MessageBox.Show("Error paintrectangle", "Error29", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the box's text into arr only if it differs from prev_value. A box in grid row 3,
    ''' column 5, with the scroll bar at 20, writes arr(23, 5).
    ''' </summary>
    Private Sub textboxdata_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim tb As TextBox = CType(sender, TextBox)
            tb.BackColor = clr3
            If prev_value <> tb.Text Then arr(CDbl(tb.Name) + VScrollBar1.Value, tb.Tag) = tb.Text
        Catch ex As Exception
            MessageBox.Show("Error Leave", "Error30", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ButtonInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInsertRow.Click
        insertrow()
    End Sub
    ''' <summary>
    ''' Inserts an empty record at grid row r. Nothing happens if the current row fails validaterow,
    ''' if the scroll maximum has reached maxrecords, or if the target lies past toprecord.
    ''' </summary>
    Public Sub insertrow()
        Dim i, j As Integer
        If validaterow(currentrow + VScrollBar1.Value, "") > 0 Then
            f(5, currentrow).Focus()
            MessageBox.Show("Please correct the data in the current row." & vbCrLf & errortext, "Insert Row", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If VScrollBar1.Maximum = maxrecords Then
            MessageBox.Show("Maximum reached.", "Maximum Reached", MessageBoxButtons.OK)
            Exit Sub
        End If
        If toprecord < r + VScrollBar1.Value Then Exit Sub
        Try
            If r >= 0 Then
                For j = 0 To nr_columns
                    ' Each column is shifted from the bottom up so no record is overwritten before
                    ' it is copied. With Maximum 12, scroll value 2 and r = 3, records 11 down to
                    ' 5 move to 12 down to 6, and record 5 is then blanked.
                    For i = VScrollBar1.Maximum - 1 To CInt(r + VScrollBar1.Value) Step -1
                        arr(i + 1, j) = arr(i, j)
                    Next
                Next
                For j = 0 To nr_columns
                    arr(r + VScrollBar1.Value, j) = ""
                Next
                ' The list grows by one, the grid is redrawn from arr, and toprecord moves down
                ' one to cover the extra record.
                VScrollBar1.Maximum += 1
                doscroll()
                toprecord += 1
            End If
            LabelRecordNr.Text = "Map data"
        Catch
            MessageBox.Show("Button1_Click", "Error31", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The grid is refreshed on every scroll event, while the selected row is recomputed only when
    ''' scrolling ends.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        Dim k As Integer
        doscroll()
        Try
            If e.Type.ToString() = "EndScroll" Then
                ' The grid row of the current record is its index minus the first visible record.
                ' With currentrecord 15 and NewValue 10, for example, r becomes 5. If the record
                ' is off-screen, r is -1 and no row is highlighted.
                k = currentrecord - e.NewValue
                If k >= 0 And k <= nr_rows Then
                    r = k
                Else
                    r = -1
                End If
                paintrectangle()
                scrollvalue = VScrollBar1.Value
            End If
            ' The caption assumes ten visible rows.
            LabelRecordNr.Text = "Rows " & VScrollBar1.Value + 1 & " to " & VScrollBar1.Value + 10
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Moving focus to the hidden utility box first makes a focused grid box fire Leave and store
    ''' its edit. DoEvents lets that run before the boxes are overwritten with the records from
    ''' VScrollBar1.Value onward.
    ''' </summary>
    Public Sub doscroll()
        Dim j, i As Integer
        Try
            TextBoxUtility.Focus()
            Application.DoEvents()
            For j = 0 To nr_columns
                For i = 0 To nr_rows
                    f(j, i).Text = arr(i + VScrollBar1.Value, j)
                Next
            Next
        Catch
            MessageBox.Show("Error paintrectangle", "Error32", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Delegates to deleterow.
    ''' </summary>
    Private Sub ButtonDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteRow.Click
        deleterow()
    End Sub

End Class
