' Builds the form's table features: the course label list drawn onto the map bitmap, saving and
' loading the 11-column records in arr, row validation for bearings and curves, geometry helpers
' for chords and areas, and clearing everything. toprecord is the shared index of the last used
' record. validaterow raises it as rows are checked; the two writers save records 0 to toprecord;
' readxmlfile sets it from the EOR marker; clearall resets it to -1. mapchanged is set by edits,
' cleared by a successful save, and checked by clearall before it discards data. calculateacreage
' builds on cum_x, cum_y and cum_area_line left by earlier calls, so its call order follows the
' order of the traverse.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws each section's number and name onto bmp, either as one column near the right edge
    ''' (Coursetable = 1) or as a grid of up to five columns along the bottom (Coursetable = 0). Any
    ''' other Coursetable value draws nothing.
    ''' </summary>
    Public Sub drawcoursetable()
        Dim tblstart As Point
        Dim sectionnr As Integer
        Dim totallines As Integer
        Dim k As Integer
        Dim spaces As Integer
        Dim fBrush As Brush = New SolidBrush(Color.Black)
        Dim drFont As Font = New Font(DefaultFontname, 9)
        Dim tempgraphics As Graphics
        tempgraphics = Graphics.FromImage(bmp)

        ' Both loops run from index 0 to totallines inclusive, so nr_paths + 2 entries are
        ' visited.
        totallines = nr_paths + 1
        k = 0
        spaces = 40

        Dim sectionname = ""
        If Coursetable = 1 Then
            ' The single column allows up to 75 lines, the bottom grid only 60; above either limit
            ' the user is told and nothing is drawn.
            If totallines > 75 Then
                Dim itemtext As String = "There are too many items for the Line List.  The list will not be printed.  Before you close the project make sure that you save the "
                itemtext = itemtext & "Course Call so that you can print them on a separate sheet.  The Course Call Labels can be saved from File menu in the Map Edit window."
                MessageBox.Show(itemtext, "Line Table", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            For k = 0 To totallines
                ' Rows are 40 pixels apart, starting 100 pixels from the top and 520 pixels left
                ' of the right edge.
                tblstart.X = bmp.Width - 520
                tblstart.Y = 100 + k * spaces
                ' A custom text in paths_text replaces the section's stored name; the number in
                ' arr_sections(k, 0) is always kept as the prefix.
                If paths_text(k) = "" Then
                    sectionname = arr_sections(k, 1)
                Else
                    sectionname = paths_text(k)
                End If
                tempgraphics.DrawString(arr_sections(k, 0) & ". " & sectionname, drFont, fBrush, tblstart.X, tblstart.Y)
            Next
        ElseIf Coursetable = 0 Then
            If totallines > 60 Then
                Dim itemtext As String = "There are too many items for the Line List.  The list will not be printed.  Before you close the project make sure that you save the "
                itemtext = itemtext & "Course Call so that you can print them on a separate sheet.  The Course Call Labels can be saved from File menu in the Map Edit window."
                MessageBox.Show(itemtext, "Line Table", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' CInt rounds halves to even: 18 lines give 4.5, which becomes 4; 21 lines give 5.
            ' Each column holds at least 4 rows.
            Dim lastrow = CInt(totallines / 4)
            If lastrow < 4 Then lastrow = 4
            ' spaces now holds the grid's distance from the bottom edge. For example, lastrow 5
            ' without the disclaimer gives 150 + 5 * 40 = 350, so the first row is drawn 350
            ' pixels above the bottom; the disclaimer adds 50 more.
            If disclaimer = True Then
                spaces = 200 + lastrow * spaces
            Else
                spaces = 150 + lastrow * spaces
            End If
            Dim lpcount As Integer
            ' sectionnr keeps counting across columns, so column 1 continues where column 0
            ' stopped, lastrow slots per column.
            For tblcolumn = 0 To 4
                lpcount = 0
                For i = k To lastrow - 1
                    ' An entry with an empty number uses up a slot but draws nothing, so the
                    ' entries below it move up in that column.
                    If arr_sections(sectionnr, 0) <> "" Then
                        tblstart.X = 100 + tblcolumn * 560
                        tblstart.Y = bmp.Height - spaces + lpcount * 40
                        If paths_text(sectionnr) = "" Then
                            sectionname = arr_sections(sectionnr, 1)
                        Else
                            sectionname = paths_text(sectionnr)
                        End If
                        tempgraphics.DrawString(arr_sections(sectionnr, 0) & ". " & sectionname, drFont, fBrush, tblstart.X, tblstart.Y)
                        lpcount = lpcount + 1
                    End If
                    sectionnr = sectionnr + 1
                Next
            Next
            tempgraphics.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Any edit in the data box marks both the data and the map as changed and lets the user
    ''' redraw.
    ''' </summary>
    Private Sub TextBoxData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxData.TextChanged
        datachanged = True
        mapchanged = True
        ButtonRedraw.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves records 0 to toprecord under a Mapdraw root, then an EOR marker and the four settings,
    ''' in the order readxmlfile reads them back.
    ''' </summary>
    Public Sub writexmlfile(ByVal filename As String)
        ' ***********************************
        '        Write the content of the TABLE to an XML file
        ' ***********************************
        Try
            Dim writer As New Xml.XmlTextWriter(filename, System.Text.Encoding.UTF8)

            ' Write the XML declaration.
            writer.WriteStartDocument()

            writer.WriteStartElement("Mapdraw")

            Dim itemtext As String
            ' Each record becomes one Item element holding its 11 cells, each followed by "|". For
            ' example, cells N, 45, 30, 0, E and six empty cells give "N|45|30|0|E||||||||".
            For i As Integer = 0 To toprecord
                ' Write a sub element.
                itemtext = ""
                For j As Integer = 0 To 10
                    itemtext = itemtext & arr(i, j) & "|"
                Next
                writer.WriteStartElement("Item" & i)
                writer.WriteString(itemtext)
                writer.WriteEndElement()
            Next

            ' readxmlfile stops reading records at the element whose value is "EOR", so this must
            ' come straight after the last Item.
            writer.WriteStartElement("EOR")
            writer.WriteString("EOR")
            writer.WriteEndElement()

            ' Write a sub element for the Description column.
            writer.WriteStartElement("Description")
            writer.WriteString(TextBoxDescription.Text)
            writer.WriteEndElement()

            ' Write a sub element for the Azimuth setting.
            writer.WriteStartElement("Azimuth")
            ' The Boolean is written as its string form, and readxmlfile converts it back when it
            ' assigns Checked.
            writer.WriteString(CheckBoxAzimuth.Checked)
            writer.WriteEndElement()

            writer.WriteStartElement("Metrics")
            writer.WriteString(ComboBoxMetrics.SelectedIndex)
            writer.WriteEndElement()

            writer.WriteStartElement("Tilt")
            writer.WriteString(TextBoxRotation.Text)
            writer.WriteEndElement()

            writer.WriteEndElement()

            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()
            ' The changed flag is cleared only when every write has succeeded; after an exception
            ' it stays set.
            mapchanged = False
        Catch ex As Exception
            MessageBox.Show("Error encountered when saving the settings.", "Error Saving Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same records as plain text, one tab-separated line per record, followed by keyed
    ''' setting lines.
    ''' </summary>
    Public Sub writemapfile(ByVal filename As String)
        ' ***********************************
        '        Write the map file 
        ' ***********************************
        Try
            Dim itemtext As String = ""
            For i As Integer = 0 To toprecord
                For j As Integer = 0 To 9
                    ' Cells 0 to 9 are each followed by a tab, and cell 10 gets a trailing tab
                    ' before the line break.
                    itemtext = itemtext & arr(i, j) & vbTab
                Next
                itemtext = itemtext & arr(i, 10) & vbTab & vbCrLf
            Next
            ' The azimuth setting is stored as "Azi:1" or "Azi:0".
            If CheckBoxAzimuth.Checked Then
                itemtext = itemtext & "Azi:1" & vbCrLf
            Else
                itemtext = itemtext & "Azi:0" & vbCrLf
            End If
            itemtext = itemtext & "Metrics:" & ComboBoxMetrics.SelectedIndex & vbCrLf
            itemtext = itemtext & "Tilt:" & TextBoxRotation.Text & vbCrLf
            ' The description line is left out when the box is empty.
            If TextBoxDescription.Text <> "" Then
                itemtext = itemtext & "Des:" & TextBoxDescription.Text & vbCrLf
            End If
            ' FileMode.Create replaces any existing file of that name.
            Dim FStream1 As New System.IO.FileStream(filename, IO.FileMode.Create)
            Dim RWtext As New IO.StreamWriter(FStream1)
            RWtext.Write(itemtext)
            RWtext.Close()
            FStream1.Close()
            mapchanged = False
        Catch ex As Exception
            MessageBox.Show("Error encountered when saving the settings.", "Error Saving Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a file written by writexmlfile back into arr, the visible grid and the four setting
    ''' controls.
    ''' </summary>
    Public Sub readxmlfile(ByVal filename As String)
        ' ***********************************
        '        Read the content of the TABLE from an XML file
        ' ***********************************
        Try

            Dim ds As New DataSet()
            Dim settings As New Xml.XmlReaderSettings()
            ' DTDs are refused and no external resources are resolved while the file is parsed.
            settings.DtdProcessing = Xml.DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using reader As Xml.XmlReader = Xml.XmlReader.Create(filename, settings)
                ds.ReadXml(reader)
            End Using
            Dim dt As DataTable
            ' The code expects table 0 to hold the Mapdraw content as rows whose columns follow
            ' element order: Item0 onward, then EOR, then the settings.
            dt = ds.Tables(0)
            Dim dr2() As DataRow = dt.Select("True")

            Dim item_columns(999) As String
            Dim cells(10) As String
            For Each r As DataRow In dr2
                ' Columns are read by position until the one holding "EOR". toprecord becomes the
                ' index just before it, so EOR in column 3 gives records 0 to 2.
                For c As Integer = 0 To 999
                    item_columns(c) = r(c)
                    If item_columns(c) = "EOR" Then
                        toprecord = c - 1
                        Exit For
                    End If
                    ' The trailing "|" written for each record yields 12 pieces; only pieces 0 to
                    ' 10 are used.
                    cells = item_columns(c).Split("|"c)
                    For i As Integer = 0 To 10
                        ' Only the first ten records are copied into the grid boxes, indexed
                        ' f(column, row); all records go into arr.
                        If c < 10 Then
                            f(i, c).Text = cells(i)
                        End If
                        arr(c, i) = cells(i)
                    Next
                Next
                ' The settings are read by column name, so their position after EOR does not
                ' matter.
                TextBoxDescription.Text = r("Description")
                CheckBoxAzimuth.Checked = r("Azimuth")
                ComboBoxMetrics.SelectedIndex = r("Metrics")
                TextBoxRotation.Text = r("Tilt")
            Next

        Catch ex As Exception
            ' Any failure, including a file without the expected columns, shows the exception text
            ' and leaves whatever was loaded up to that point.
            MessageBox.Show(ex.Message & ".  XML file may be corrupt.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Checks record rcd and returns the column to flag: 1, 5 or 7 for an error, or 0 when the row
    ''' passes or is skipped. errortext and LabelError carry the message.
    ''' </summary>
    Public Function validaterow(ByVal rcd As Integer, ByVal meth As String) As Integer
        Dim errorcol As Integer
        errortext = ""
        ErrorProvider1.SetError(TextBoxError, "")
        LabelError.Text = ""

        ' Once a row has passed, later calls return 0 at once until datavalidated is reset.
        If datavalidated Then Return 0

        ' Rows are checked only when a grid row is current, unless meth is "all".
        If currentrow >= 0 Or meth = "all" Then
            Dim value(10) As Integer
            ' Val turns non-numeric text into 0, and assigning to Integer rounds halves to even,
            ' so a distance of "0.4" counts as 0 and "2.5" as 2. Any nonzero angle part makes
            ' value(1) positive.
            value(1) = Val(arr(rcd, 1)) + Val(arr(rcd, 2)) + Val(arr(rcd, 3))       'Azimuth
            value(5) = Val(arr(rcd, 5))      'Arc/distance
            value(6) = Val(arr(rcd, 6))      'Chord
            value(7) = Val(arr(rcd, 7))      'Radius

            Dim cellns As String = arr(rcd, 0)
            Dim cellew As String = arr(rcd, 4)
            Dim celllr As String = arr(rcd, 8)

            Dim celltag As String = arr(rcd, 9)

            ' Columns 0 and 4 are joined so the checks below can compare whole bearings, such as
            ' "NE" or "+E".
            Dim direction = arr(rcd, 0) & arr(rcd, 4)

            Dim rowtext As String = ""
            For index As Integer = 0 To 10
                rowtext = rowtext & arr(rcd, index)
            Next

            If rowtext.Trim = "" Then Return 0   ' This ensures that the empty test line always at the end of the list.

            ' A chord only makes sense on a curve, so it needs a radius.
            If value(6) > 0 And value(7) = 0 Then
                errortext = "For curves, the radius must be specified."
                LabelError.Text = errortext
                Return 7
            End If

            ' With azimuth off, an angle needs a letter or sign in column 0.
            If arr(rcd, 0) = "" And Not CheckBoxAzimuth.Checked Then
                If value(1) > 0 Then
                    errortext = "Invalid bearing specification."
                    LabelError.Text = errortext
                    errorcol = 7
                    Return errorcol
                End If
            End If

            ' A curve needs a left or right side in column 8 and exactly one of arc distance or
            ' chord, and it cannot use the + or - options.
            If value(7) > 0 Then    'Curves
                If arr(rcd, 0) = "+" Or arr(rcd, 0) = "-" Then
                    errortext = "Plus and Minus options are not valid for curves."
                    LabelError.Text = errortext
                    errorcol = 7
                    Return errorcol
                End If
                If celllr = "" Then
                    errortext = "Left/Right of curve must be specified."
                    LabelError.Text = errortext
                    errorcol = 7
                    Return errorcol
                End If
                If value(5) = 0 And value(6) = 0 Then
                    errortext = "For curves, either Distance or Chord must be specified."
                    LabelError.Text = errortext
                    errorcol = 5
                    Return errorcol
                End If
                ' An arc may cover at most half the circle: with radius 10 the limit is 31.4, so a
                ' distance of 32 is rejected.
                If value(5) > value(7) * Math.PI Then
                    errortext = "The curve distance must not exceed half of the perimeter." & vbCrLf & _
                     "Please split the curve into two sections." & vbCrLf & _
                     "See user guide."
                    LabelError.Text = errortext
                    errorcol = 5
                    Return errorcol
                End If
                If value(5) > 0 And value(6) > 0 Then
                    errortext = "Specify either the Arc distance or the chord, not both."
                    errorcol = 5
                    Return errorcol
                End If
                If value(6) > 0 And value(1) = 0 Then
                    If cellns = "" Then
                        errortext = "For chords, you must enter the angle of the chord line."
                        LabelError.Text = errortext
                        errorcol = 7
                        Return errorcol
                    End If
                End If
                ' A chord longer than the diameter has no circle. This check also keeps the square
                ' root in chord2distance and CalculateArcArea from getting a negative argument.
                If value(6) > value(7) * 2 Then
                    errortext = "Incorrect chord or radius.  Chord cannot be more than twice the radius."
                    LabelError.Text = errortext
                    errorcol = 7
                    Return errorcol
                End If
            End If
            ' Bearing checks apply only when the azimuth option is off.
            If Not CheckBoxAzimuth.Checked Then
                ' A quadrant bearing with zero angle becomes a plain N or S. For example, "NE"
                ' with angle 0 becomes "N", which then passes the N/S check.
                If direction = "SW" Or direction = "SE" Or direction = "NW" Or direction = "NE" Then
                    If value(1) = 0 Then
                        If direction = "SW" Or direction = "SE" Then
                            direction = "S"
                        ElseIf direction = "NW" Or direction = "NE" Then
                            direction = "N"
                        End If
                    End If
                End If
                If direction = "N" Or direction = "S" Then
                    If value(1) > 0 Then
                        errortext = "Also specify East or West."
                        LabelError.Text = errortext
                        errorcol = 1
                        Return errorcol
                    End If
                End If
                If direction = "E" Or direction = "W" Then
                    If value(1) > 0 Then
                        errortext = "For straight East or West directions do not enter an angle."
                        LabelError.Text = errortext
                        errorcol = 1
                        Return errorcol
                    End If
                End If
                If direction = "+E" Or direction = "+W" Or direction = "-E" Or direction = "-W" Then
                    errortext = "Incorrect angle specification."
                    LabelError.Text = errortext
                    errorcol = 1
                    Return errorcol
                End If
                ' Two east/west letters are rejected. A lone E or W in column 4 is rejected too,
                ' because straight east or west belongs in column 0.
                If direction = "EE" Or direction = "EW" Or direction = "WW" Or direction = "WE" Then
                    errortext = "Incorrect bearing."
                    LabelError.Text = errortext
                    errorcol = 1
                    Return errorcol
                ElseIf cellns = "" And (cellew = "E" Or cellew = "W") Then
                    errortext = "Straight East or straight West must be specified in the first column."
                    LabelError.Text = errortext
                    errorcol = 1
                    Return errorcol
                End If
                ' A straight line with a distance needs some bearing, even a bare "+".
                If direction = "" And value(7) = 0 Then
                    If value(5) <> 0 Then
                        errortext = "Bearing must be specified.  You may use the '+' option (also + 0)"
                        LabelError.Text = errortext
                        errorcol = 1
                        Return errorcol
                    End If
                End If
            End If
            ' Tags C, N and any tag starting with G must sit on a row with columns 0 to 8 empty;
            ' other tags are not checked.
            If celltag <> "" Then
                If celltag = "C" Or celltag = "N" Or celltag.StartsWith("G") Then

                    ' Columns 0 to 8 of record rcd must all be empty for a tag in column 9.
                    For j As Integer = 0 To 8
                        If arr(rcd, j) <> "" Then
                            errortext = "The tag must be on a free line."
                            LabelError.Text = errortext
                            errorcol = 1
                            Return errorcol
                        End If
                    Next
                End If
            End If

            ' The visible row plus the scroll offset gives the record's absolute index. toprecord
            ' only grows here.
            toprecord = Math.Max(currentrow + VScrollBar1.Value, toprecord)

            If toprecord > 15 Then
                Dim reminder As String = "Don't forget to save the data from time to time.  "
                LabelReminder.Text = reminder
            End If

            ' Reaching the end marks the row as validated; the function then returns the default
            ' 0.
            datavalidated = True
        End If
    End Function

    ''' <summary>
    ''' Converts a chord to an arc length and a bearing, returned as {arc, bearing}. Example: radius
    ''' 100 and chord 100 give a height of 86.60, a half central angle of 30 degrees and a half arc
    ''' of 52.36. The arc becomes 104.72; with "R" the bearing is angle - 30, with "L" angle + 30,
    ''' brought back into one turn.
    ''' </summary>
    Public Function chord2distance(ByVal chord As Single, ByVal radius As Single, ByVal angle As Single, ByVal direction As String) As Array
        ' The chord must not exceed twice the radius, or the square root has no real value.
        Dim triangle_height As Single = Math.Sqrt(radius * radius - chord / 2 * (chord / 2))
        Dim arc_portion As Single = Math.Atan(chord / 2 / triangle_height)
        Dim angle_theta As Single = arc_portion * 180 / 3.14159265
        Dim circumference As Single = radius * 3.14159265 * 2
        Dim ratio As Single = circumference / 360
        Dim arc_distance As Single = ratio * angle_theta
        Dim temparr(1) As Single
        arc_distance = arc_distance * 2
        ' For a direction other than "R" or "L", the bearing slot returns the half angle itself.
        If direction = "R" Then ' RIGHT
            angle_theta = angle - angle_theta
            If angle_theta < 0 Then angle_theta = angle_theta + 360
        ElseIf direction = "L" Then
            angle_theta = angle + angle_theta
            ' Exactly 360 stays 360 here, and exactly 0 stays 0 in the "R" branch.
            If angle_theta > 360 Then angle_theta = angle_theta - 360
        End If
        temparr(0) = arc_distance
        temparr(1) = angle_theta
        Return temparr
    End Function

    ''' <summary>
    ''' Resets the whole table, the grids, the image and the file state, after asking for
    ''' confirmation when changes are unsaved.
    ''' </summary>
    Public Sub clearall()
        '**********************************************************************
        'CLEAR data
        '**********************************************************************
        Try
            Dim row, col As Integer
            ' The question is asked only when there are unsaved changes and more than three
            ' records; smaller tables are cleared without asking.
            If mapchanged And toprecord > 2 Then
                If MessageBox.Show("The data has not been saved.  OK to clear the table without saving the data?", "Close", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            End If
            mapchanged = False
            lastbackup = 0
            lastundo = 0
            errortext = ""
            lastselectedscale = 0
            currentfilename = ""
            ErrorProvider1.SetError(TextBoxError, "")
            LabelError.Text = ""
            TextBoxRotation.Text = 0
            LabelRecordNr.Text = "Map data"
            ' Array.Clear counts elements across all dimensions, so each array's Length clears all
            ' its rows.
            Array.Clear(arr, 0, arr.Length)
            Array.Clear(arr_sections, 0, arr_sections.Length)
            Array.Clear(curves, 0, curves.Length)
            Array.Clear(points, 0, points.Length)
            Array.Clear(temp, 0, temp.Length)
            VScrollBar1.Value = 0
            ' Both bounds are inclusive, so every grid box is emptied.
            For col = 0 To nr_columns
                For row = 0 To nr_rows
                    f(col, row).Text = ""
                Next
            Next
            ' The last highlighted row gets its normal colours back: columns 6 to 8 use clr1b and
            ' the rest clr1a.
            If last_r > -1 Then
                For c = 0 To nr_columns
                    If c = 6 Or c = 7 Or c = 8 Then
                        f(c, last_r).BackColor = clr1b
                    Else
                        f(c, last_r).BackColor = clr1a
                    End If
                Next
            End If
            TextBoxDescription.Text = ""
            TextBoxInfo.Text = ""
            PictureBox1.Image = Nothing
            ' The value -1 marks the table as empty, with no selected row and no records.
            last_r = -1
            currentrow = -1
            toprecord = -1
            VScrollBar1.Value = 0
            ' The scroll range starts again at 50.
            maxscroll = 50
            VScrollBar1.Maximum = maxscroll
            ButtonRedraw.Enabled = False
            LabelReminder.Text = ""
            defaultfilenamedata = ""
            defaultfilenameimage = ""
        Catch ex As Exception
            MessageBox.Show("Error clearing the table.", "Error59", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the colour and dash style of pen slot i from a style name. An unknown name leaves the
    ''' slot as it was, and the function always returns True.
    ''' </summary>
    Public Function getpenspec(ByVal spec As String, ByVal i As Integer) As Boolean
        '**********************************************************************
        ' Setup different pens for drawing lines.
        '**********************************************************************
        Select Case spec
            Case ""
                pens_color(i) = Color.Black
                dashstyle(i) = Drawing2D.DashStyle.Solid
            Case "Red"
                pens_color(i) = Color.Red
                dashstyle(i) = Drawing2D.DashStyle.Solid
            Case "Blue"
                pens_color(i) = Color.Blue
                dashstyle(i) = Drawing2D.DashStyle.Solid
            Case "Green"
                pens_color(i) = Color.Green
                dashstyle(i) = Drawing2D.DashStyle.Solid
            Case "Dot"
                pens_color(i) = Color.Black
                dashstyle(i) = Drawing2D.DashStyle.Dot
            Case "Dash"
                pens_color(i) = Color.Black
                dashstyle(i) = Drawing2D.DashStyle.Dash
            Case "Blank"
                ' Alpha 0 makes a "Blank" line fully transparent.
                pens_color(i) = Color.FromArgb(0, 255, 255, 255)
                dashstyle(i) = Drawing2D.DashStyle.Solid
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Moves the running point by one straight leg (degrees, x from cosine, y from sine) and adds
    ''' that leg's signed area term to cum_area_line. Over a closed traverse the terms add up to the
    ''' enclosed signed area.
    ''' </summary>
    Public Function calculateacreage(ByVal distance As Single, ByVal angle As Single) As Boolean
        Try
            Dim areaal_flak As Single
            Dim pi_vinklen As Single
            Dim delta_x As Single
            Dim delta_y As Single
            pi_vinklen = angle / 180 * Math.PI
            delta_x = CSng(Math.Cos(pi_vinklen) * distance)
            delta_y = CSng(Math.Sin(pi_vinklen) * distance)
            cum_x += delta_x
            cum_y += delta_y
            ' The terms reduce to (x0 * dy - dx * y0) / 2, where (x0, y0) is the point before the
            ' leg. For example, from (10, 0) with distance 10 at 90 degrees, dx = 0 and dy = 10,
            ' giving 50.
            areaal_flak = cum_x * cum_y / 2 - delta_x * delta_y / 2 - delta_x * (cum_y - delta_y) - (cum_x - delta_x) * (cum_y - delta_y) / 2
            cum_area_line += areaal_flak
        Catch Ex As Exception
            MessageBox.Show("Error calculating acreage.", "Error21", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns the area between a chord and its arc: the sector area minus the triangle formed by
    ''' the chord and the centre.
    ''' </summary>
    Public Function CalculateArcArea(ByVal arcdistance As Single, ByVal chord As Single, ByVal radius As Single) As Single
        Try
            Dim triangle_height As Single = Math.Sqrt(radius * radius - chord / 2 * (chord / 2))      ' Height of triangle
            Dim triangle_area As Single = chord / 2 * triangle_height / 2
            Dim circumference As Single = radius * 2 * Math.PI
            ' r² * pi / (2 * pi * r) * arc reduces to r * arc / 2, the sector area. For radius 100
            ' and arc 104.72 that is 5236; minus the triangle 100 * 86.60 / 2 = 4330, the result
            ' is about 906.
            Dim pie_frac As String = radius * radius * Math.PI / circumference * arcdistance
            Dim arc_area As Single = CDbl(pie_frac) - 2 * triangle_area
            ' A radius over 60 times the chord is treated as a near-straight line: the area
            ' becomes 0 and a warning is shown. For example, chord 1 with radius 61.
            If radius > chord * 60 Then
                arc_area = 0
                MessageBox.Show("Radius seems out of proportion. Calculated acreage may not be correct.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return arc_area
        Catch ex As Exception
            MessageBox.Show("Error calculating arc area.", "Error22", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After an error the function returns Single's default value, 0.
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Builds the "Gap = ..." text from the two strings CalcCoordinates returns for the current
    ''' location and the point of beginning. The second string is added in parentheses only when it
    ''' is not blank.
    ''' </summary>
    Public Function calc_gap() As String
        Dim coord(1) As String
        coord = CalcCoordinates(currentlocation, pointofbeginning)
        Dim gap As String
        If coord(1).Trim() = "" Then
            gap = "Gap = " & coord(0)
        Else
            gap = "Gap = " & coord(0) & " (" & coord(1).Trim() & ")"
        End If
        Return gap
    End Function

    ''' <summary>
    ''' The context menu items only forward to insertrow and deleterow.
    ''' </summary>
    Private Sub MenuItemContextMenuInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemContextMenuInsertRow.Click
        insertrow()
    End Sub

    Private Sub MenuItemContextMenuDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemContextMenuDeleteRow.Click
        deleterow()
    End Sub

End Class
