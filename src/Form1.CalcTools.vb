' Menu and button handlers for the main form: a four-entry recent-files list, sample projects
' loaded from embedded resources, circle-geometry calculators, opening a saved map image, and thin
' handlers that forward to realize, openfile, openfile2, savefile, clearall and the undo and cut
' routines. The recentfiles array is shared state: updaterecentfiles reorders it and relabels the
' RecentFile menu items, and each RecentFile click reads the matching slot. Every path that loads
' a project or image calls clearall first, then hands a file path to openfile2 or builds a new
' FormImage around the shared bmp. The calculators all use the same pattern: show a
' FormDoubleInput, go on only when the dialog left a non-empty Tag, check the text as numeric,
' then compute and show the result in a message box.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Spreadsheet maker "


#End Region
#Region " Recent file menu "

    ''' <summary>
    ''' Keeps recentfiles as a most-recent-first list of four paths and mirrors it into the four
    ''' RecentFile menu items. For example, [A,B,C,D] becomes [E,A,B,C] after opening a new file E,
    ''' and [C,A,B,D] after reopening C. Any exception is swallowed, so a failed update leaves the
    ''' menu as it was.
    ''' </summary>
    Public Sub updaterecentfiles(ByVal filename As String)
        Try
            'updates and refreshes recent file menu as well as array

            ' Add a new file to the list
            If filename <> recentfiles(0) And filename <> recentfiles(1) And filename <> recentfiles(2) And filename <> recentfiles(3) Then
                ' A path not already in the list pushes every entry down one slot, and the oldest
                ' entry in slot 3 is dropped.
                recentfiles(3) = recentfiles(2)
                recentfiles(2) = recentfiles(1)
                recentfiles(1) = recentfiles(0)
                recentfiles(0) = filename
            ElseIf filename = recentfiles(0) Then
                ' The file is already first, so nothing moves and the menu is left untouched.
                Exit Sub
            ElseIf filename = recentfiles(1) Then
                ' Slots 0 and 1 trade places; slots 2 and 3 keep their entries.
                recentfiles(1) = recentfiles(0)
                recentfiles(2) = recentfiles(2)
                recentfiles(3) = recentfiles(3)
                recentfiles(0) = filename
            ElseIf filename = recentfiles(2) Then
                recentfiles(3) = recentfiles(3)
                ' Slots 0 and 1 move down one, so the old slot 2 entry is overwritten by the moved
                ' file; slot 3 stays as it is.
                recentfiles(2) = recentfiles(1)
                recentfiles(1) = recentfiles(0)
                recentfiles(0) = filename
            ElseIf filename = recentfiles(3) Then
                ' Reopening the oldest entry rotates all four slots so that it comes first.
                recentfiles(3) = recentfiles(2)
                recentfiles(2) = recentfiles(1)
                recentfiles(1) = recentfiles(0)
                recentfiles(0) = filename
            End If

            ' Update menu text
            If recentfiles(0) <> "" Then
                ' Each menu item is shown only when its slot holds a path. Items are never hidden
                ' here, so one that is already visible stays visible.
                RecentFile1.Text = "1. " & recentfiles(0)
                RecentFile1.Visible = True
            End If
            If recentfiles(1) <> "" Then
                RecentFile2.Text = "2. " & recentfiles(1)
                RecentFile2.Visible = True
            End If
            If recentfiles(2) <> "" Then
                RecentFile3.Text = "3. " & recentfiles(2)
                RecentFile3.Visible = True
            End If
            If recentfiles(3) <> "" Then
                RecentFile4.Text = "4. " & recentfiles(3)
                RecentFile4.Visible = True
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region " Open Samples from help menu"

    ''' <summary>
    ''' Loads sample project 1 to 4 from the assembly's embedded resources and opens it as if it
    ''' were a file. It refuses while the Azimuth mode is checked. It clears the current data first,
    ''' so the sample replaces whatever was loaded.
    ''' </summary>
    Public Sub opensample(ByVal sample As Integer)
        If CheckBoxAzimuth.Checked Then
            MessageBox.Show("The system is currently set to 'Azimuth', there are no sample files for Azimuth.", "Samples", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try


            datavalidated = True ' to allow closure of form even though no format file created yet

            ' close all files first
            clearall()
            Dim filename As String = ""
            ' Embedded resources are named with the assembly name as a prefix, so the lookup key
            ' becomes, for example, the assembly name followed by ".sample2.map".
            Dim assemblyname As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name

            Select Case sample
                Case 1
                    filename = "sample1.map"
                Case 2
                    filename = "sample2.map"
                Case 3
                    filename = "sample3.map"
                Case 4
                    filename = "sample4.map"
            End Select


            ' A sample number outside 1 to 4 leaves the name ending in "." with no resource behind
            ' it. GetManifestResourceStream then returns Nothing, the Position assignment throws,
            ' and the Catch shows the error message.
            Dim myStream As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(assemblyname & "." & filename)

            myStream.Position = 0
            Dim objTextStreamReader As New StreamReader(myStream)
            Dim mycontent As String
            mycontent = objTextStreamReader.ReadToEnd()

            ' since "open file (2)" works on files only, must write the content to a temp file
            Dim tmpFile As String = System.IO.Path.GetTempFileName

            ' GetTempFileName creates a uniquely named empty file, and the resource text is
            ' written into it because openfile2 reads only from a path.
            Dim objFileStream As New FileStream(tmpFile, FileMode.Create)
            Dim objStreamWriter As New StreamWriter(objFileStream)
            objStreamWriter.Write(mycontent)
            objStreamWriter.Close()
            objFileStream.Close()
            ' Lets pending window messages run after the writer and stream are closed, before the
            ' file is reopened for reading.
            Application.DoEvents()

            ' open file 
            defaultfilenamedata = "" ' clear initial file name that is normally preloaded
            defaultfilenameimage = ""
            ' Both default file names are blanked first, so openfile2 starts without a preloaded
            ' data or image name for the temp file.
            openfile2(tmpFile)

        Catch ex As Exception
            MessageBox.Show("Cannot open Sample File.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub
    Private Sub Sample1ToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sample1ToolStripMenu.Click
        opensample(1)
    End Sub
    Private Sub Sample2ToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sample2ToolStripMenu.Click
        opensample(2)
    End Sub
    Private Sub Sample3ToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sample3ToolStripMenu.Click
        opensample(3)
    End Sub
    Private Sub Sample4ToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sample4ToolStripMenu.Click
        opensample(4)
    End Sub
#End Region
#Region " checks and validations "


    ''' <summary>
    ''' Copies the checkbox state into promptScale so other code can read the setting without
    ''' touching the control.
    ''' </summary>
    Private Sub CheckBoxPromptScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPromptScale.CheckedChanged
        If CheckBoxPromptScale.Checked Then
            promptScale = True
        Else : promptScale = False
        End If
    End Sub
    Private Sub ButtonFinalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        realize()
    End Sub
    ''' <summary>
    ''' Val keeps only the leading numeric part of the text, so "45abc" becomes 45 and "abc" becomes
    ''' 0. The cleaned number is written back before the range test.
    ''' </summary>
    Private Sub TextBoxRotation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' check ranges here, and detect illegal characters
        TextBoxRotation.Text = Val(TextBoxRotation.Text)
        ' The range is exclusive: 89.9 passes, but 90 or -90 shows the message, resets the box to
        ' 0 and returns focus to it.
        If TextBoxRotation.Text > -90 And TextBoxRotation.Text < 90 Then Exit Sub
        MessageBox.Show("Tilt value must be between -90 and 90.", "Tilt/Rotation", MessageBoxButtons.OK, MessageBoxIcon.Error)
        TextBoxRotation.Text = 0
        TextBoxRotation.Focus()
    End Sub
    Private Sub ButtonFinalize_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        realize()
    End Sub
    ''' <summary>
    ''' The redraw button and the refresh-map menu item both call drawmap_prepare with all three
    ''' flags False.
    ''' </summary>
    Private Sub ButtonRedraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRedraw.Click, RefreshmapToolStripMenuItem.Click
        drawmap_prepare(False, False, False)
    End Sub
#End Region
#Region " Main functions "


    ''' <summary>
    ''' Returns the direction from from_location to to_location in degrees, from 0 up to but not
    ''' including 360. It measures clockwise from the negative Y direction, so in screen
    ''' coordinates, where Y grows downward, a target above gives 0, right gives 90, below gives 180
    ''' and left gives 270.
    ''' </summary>
    Public Function getangle(ByVal from_location As PointF, ByVal to_location As PointF) As Single
        Try
            ' The difference is taken as from minus to, which reverses the vector. The quadrant
            ' fixes below account for that.
            Dim x As Double = from_location.X - to_location.X
            Dim y As Double = from_location.Y - to_location.Y
            Dim hyp As Double = Math.Sqrt((x * x) + (y * y))
            ' Acos only returns 0 to 180 degrees, so the sign of y must decide which half of the
            ' circle applies. With identical points, hyp is 0 and the Double division gives NaN
            ' rather than throwing, so NaN is returned.
            Dim Alpha As Double = Math.Acos(x / hyp)
            Dim Angle As Double = Alpha * 180 / Math.PI
            ' Worked case: to (0,10) from (0,0) gives x=0 and y=-10, so Acos gives 90 and the y<0
            ' branch yields 360-(90+90)=180. To (-10,0) gives x=10 and y=0, so 0-90=-90, which
            ' wraps to 270.
            If y > 0 Then Angle -= 90
            If y < 0 Then Angle = 360 - (Angle + 90)
            If y = 0 Then Angle -= 90
            ' The two wraps bring any result into the range 0 to under 360.
            If Angle < 0 Then Angle += 360
            If Angle >= 360 Then Angle -= 360
            Return Angle
        Catch ex As Exception
            ' After an exception the function falls off its end and returns 0.
            Exit Try
        End Try

    End Function
    Private Sub ButtonClearRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearRow.Click
        clearrow()
    End Sub
#End Region
#Region " Other tools and help pop ups"


    Private Sub ToolStripMenuItemInformatik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemInformatik.Click
        Try
            ' Starting a process with an address relies on the shell to open it in the default
            ' handler. Close only releases this Process object, and any failure is ignored.
            Dim Process As New Process
            Process.StartInfo.FileName = "http://www.vendor-software.example"
            'Start process
            Process.Start()
            'Close Process.
            Process.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region " Givemearc "

    ''' <summary>
    ''' Computes the shorter arc length cut off by a chord of the given length on a circle of the
    ''' given radius. It works from the right triangle formed by the center, the chord's midpoint
    ''' and one chord end.
    ''' </summary>
    Public Sub GiveMeArc() Handles CalcArcLengthgivenChord.Click
        Dim absdistance, radius As Single

        Dim dlg As New FormDoubleInput

        dlg.Label1.Text = "Chord:"
        dlg.Label2.Text = "Radius:"
        dlg.TextBox1.Focus()
        dlg.ShowDialog()

        ' FormDoubleInput signals confirmation through its Tag. An empty or unset Tag is treated
        ' as a cancel and ends the method quietly.
        If dlg.Tag = "" Then Exit Sub

        If IsNumeric(dlg.TextBox1.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IsNumeric(dlg.TextBox2.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try

            Dim str As String

            ' absdistance holds half the chord, so every comparison below is against the radius
            ' rather than the diameter.
            absdistance = CSng(dlg.TextBox1.Text) / 2
            radius = CSng(dlg.TextBox2.Text)
            If absdistance = 0 Or radius = 0 Then
                MessageBox.Show("Invalid entry", "Error", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' When the chord equals the diameter, the arc is a semicircle of length pi times the
            ' radius.
            If radius = absdistance Then
                Dim arclength As String = CStr(radius * Math.PI)
                str = "Chord: " & CStr(absdistance * 2) & "  Radius: " & CStr(radius) & vbCrLf
                MessageBox.Show(str & "Arc length  = " & arclength, "Arc length", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If absdistance > radius Then
                    MessageBox.Show("Chord cannot be longer than 2 x radius.", "Error", MessageBoxButtons.OK)
                    Exit Sub
                End If


                Dim line3, degInner, initAngle1, circumference As Single
                Dim arclength As String
                ' line3 is the distance from the center to the chord, and the Atan of half chord
                ' over that distance is half the central angle.
                line3 = Math.Sqrt(radius * radius - absdistance * absdistance)
                degInner = Math.Atan(absdistance / line3)
                initAngle1 = degInner * 180 / Math.PI
                circumference = radius * 2 * Math.PI
                ' The arc is circumference/360 times the full central angle. Example: chord 10 and
                ' radius 10 give half angle 30 degrees, so 62.83/360*60, about 10.47.
                arclength = CStr((circumference / 360) * initAngle1 * 2)
                str = "Chord: " & CStr(absdistance * 2) & "  Radius: " & CStr(radius) & vbCrLf
                MessageBox.Show(str & "Arc length  = " & arclength, "Arc length", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Arc length from a radius and a central angle typed as degrees, minutes and seconds separated
    ''' by single spaces. Bad angle text is reported through the Catch message instead of a numeric
    ''' check.
    ''' </summary>
    Public Sub GiveMeArc_CentralAngle() Handles CalcArcLengthgivenCentralAngle.Click
        Dim radius, angle As Single

        Dim dlg As New FormDoubleInput

        dlg.Label1.Text = "Radius:"
        dlg.Label2.Text = "Center angle" & vbCrLf & _
        "(degrees, minutes, seconds," & vbCrLf & _
        "separated by single space):"
        dlg.TextBox1.Focus()
        ' The text box is moved down to clear the three-line label set above.
        dlg.TextBox2.Top += 30
        dlg.ShowDialog()

        If dlg.Tag = "" Then Exit Sub

        ' Only the radius is checked with IsNumeric here, because the angle text holds several
        ' numbers and is parsed by hand.
        If IsNumeric(dlg.TextBox1.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            Dim inputtext As String
            Dim vals() As String
            Dim deg, minutes, sec As Single

            inputtext = dlg.TextBox2.Text
            radius = CSng(dlg.TextBox1.Text.Trim)

            ' check for double-spacing between values.
            If inputtext.IndexOf("  ") > -1 Then
                MessageBox.Show("Input error, double-space is not allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' make sure the three values there, even with 0 specified.
            inputtext += " 0 0 0"

            ' parse the three degrees, minutes, seconds values; convert to decimal angle
            vals = inputtext.Split(" ")
            ' With " 0 0 0" appended, "45" splits to 45, 0, 0 and "45 30" to 45, 30, 0, and any
            ' tokens after the third are ignored. A leading space gives an empty first token, so
            ' CSng throws and the Catch message appears.
            deg = CSng(vals(0).Trim)
            minutes = CSng(vals(1).Trim)
            sec = CSng(vals(2).Trim)
            ' Minutes and seconds are not range-checked, so 90 minutes adds 1.5 degrees. Example:
            ' radius 10 with "45 30" gives 45.5 degrees and an arc of 62.83/360*45.5, about 7.94.
            angle = deg + minutes / 60 + sec / 3600

            ' calculate the circumference, then arc, and print it
            Dim arclength As Single = CSng(radius * Math.PI * 2 / 360 * angle)
            MessageBox.Show("Arc length  = " & CStr(arclength), "Arc length", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Invalid entry.  Make sure that zero values for degrees, minutes and seconds are entered with a 0 number. Use single space between values!", "Error", MessageBoxButtons.OK)
        End Try

    End Sub
#End Region
#Region " Givemechord "
    ''' <summary>
    ''' Inverse of GiveMeArc: derives the chord spanned by a given arc length on a circle of the
    ''' given radius, for arcs up to a semicircle.
    ''' </summary>
    Public Sub GiveMeChord() Handles CalcChord.Click
        Dim arclength, radius, chord As Single
        Dim initAngle As Single

        Dim dlg As New FormDoubleInput

        dlg.Label1.Text = "Arc length:"
        dlg.Label2.Text = "Radius:"
        dlg.TextBox1.Focus()
        dlg.ShowDialog()

        If dlg.Tag = "" Then Exit Sub


        If IsNumeric(dlg.TextBox1.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IsNumeric(dlg.TextBox2.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try

            Dim str As String

            ' In this method arclength holds the entered arc length and chord holds the
            ' computed chord.
            arclength = CSng(dlg.TextBox1.Text.Trim)
            radius = CSng(dlg.TextBox2.Text.Trim)
            ' A zero radius gives a chord of 0 without running any of the checks below.
            If radius = 0 Then
                chord = CSng(radius * Math.PI)
            Else
                ' An arc longer than half the circumference is rejected, which limits the central
                ' angle to 180 degrees at most.
                If arclength > radius * Math.PI Then
                    MessageBox.Show("Arc length cannot be longer than radius x pi", "Error", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    If arclength = radius * Math.PI Then
                        ' An arc of exactly pi times the radius is a semicircle, so the chord is
                        ' the diameter, 2*arc/pi.
                        chord = CSng(2 * arclength / Math.PI)
                    Else

                        Dim circumference, degInner As Single
                        circumference = radius * 2 * Math.PI
                        ' The central angle is 360 times the fraction of the circumference that
                        ' the arc covers, and the chord is 2r*sin(half angle). Example: arc 10.47
                        ' and radius 10 give 60 degrees and half of 30, so 20*0.5=10. An arc of 0
                        ' makes the Single division infinite, so the angle and the chord both come
                        ' out 0.
                        initAngle = 360 / (circumference / arclength)
                        initAngle /= 2
                        degInner = initAngle * Math.PI / 180.0
                        chord = CSng(radius * Math.Sin(degInner) * 2)
                    End If
                End If
            End If
            str = "Arc Distance: " & CStr(arclength) & "  Radius: " & CStr(radius) & vbCrLf
            MessageBox.Show(str & "Chord  = " & CStr(chord), "Chord", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

        End Try


    End Sub
#End Region
#Region " GiveMeAngle "

    ''' <summary>
    ''' Converts an arc length and radius into the central angle, shown as degrees, minutes and
    ''' seconds with the decimal value in brackets.
    ''' </summary>
    Public Sub GiveMeAngle() Handles CalcAnglefromArcDistance.Click
        Dim radius, arclength As Single

        Dim dlg As New FormDoubleInput

        dlg.Label1.Text = "Arc length:"
        dlg.Label2.Text = "Radius:"
        dlg.TextBox1.Focus()
        dlg.ShowDialog()

        If dlg.Tag = "" Then Exit Sub
        If IsNumeric(dlg.TextBox1.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IsNumeric(dlg.TextBox2.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try


            Dim angle As Single
            Dim number As Single
            Dim deg As Integer
            Dim min As Integer
            Dim sec As Single
            Dim str As String

            arclength = CSng(dlg.TextBox1.Text.Trim)
            radius = CSng(dlg.TextBox2.Text.Trim)
            ' A zero radius makes the angle infinite, and the Integer assignment below then
            ' overflows. The empty Catch swallows that, so no message appears.
            Dim circumference As Single = radius * 2 * Math.PI
            angle = arclength * 360 / circumference
            number = angle
            ' Int truncates toward the lower whole number, and the remainder is turned into
            ' seconds before being split into minutes. Example: arc 10 and radius 10 give 57.2958
            ' degrees, then 0.2958*3600 is about 1064.8, so 17 minutes and 44.8 seconds.
            deg = Int(angle)
            angle = (angle - deg) * 3600
            min = Int(angle / 60)
            sec = angle - min * 60

            str = "Arc Distance: " & CStr(arclength) & "  Radius: " & CStr(radius) & vbCrLf
            str &= "Angle = " & CStr(deg) & Chr(176) & " " & CStr(min) & "' " & CStr(sec) & "''  (" & CStr(number) & ")"

            MessageBox.Show(str, "Angle", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region " GiveMeAngleDiff "

    ''' <summary>
    ''' From a chord and radius, shows in degrees, minutes and seconds the angle at a chord end
    ''' between the chord and the radius to that end. Zero inputs are rejected before any
    ''' arithmetic.
    ''' </summary>
    Public Sub GiveMeAngleDiff() Handles CalcAnglefromChord.Click
        Dim absdistance, radius, height As Single

        Dim dlg As New FormDoubleInput

        dlg.Label1.Text = "Chord:"
        dlg.Label2.Text = "Radius:"
        dlg.TextBox1.Focus()
        dlg.ShowDialog()

        If dlg.Tag = "" Then Exit Sub


        If IsNumeric(dlg.TextBox1.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IsNumeric(dlg.TextBox2.Text) = False Then
            MessageBox.Show("Input error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try

            Dim halfchord As Single
            Dim sec, initAngle1 As Single
            Dim deg, min As Integer
            Dim str As String


            absdistance = CSng(dlg.TextBox1.Text.Trim)
            radius = CSng(dlg.TextBox2.Text.Trim)
            If absdistance = 0 Or radius = 0 Then
                MessageBox.Show("Invalid entry.", "Error", MessageBoxButtons.OK)
                Exit Sub
            End If


            height = CSng(Math.Sqrt(radius * radius - ((absdistance / 2) * (absdistance / 2))))
            halfchord = absdistance / 2
            ' Acos of half chord over radius gives that angle. Example: chord 14.142 and radius 10
            ' give Acos(0.7071), which is 45 degrees.
            initAngle1 = CSng(Math.Acos(halfchord / radius) * (180 / Math.PI))
            ' Format returns strings that are converted back on assignment, deg and min to Integer
            ' and sec to Single with two decimals. Example: 60.5 degrees gives 60, 30 and
            ' 0.00.
            deg = Format(Int(initAngle1), "0")
            min = Format(Int((initAngle1 - deg) * 60), "0")
            sec = Format((initAngle1 - deg - min / 60) * 3600, "0.00")
            str = "Chord: " & CStr(absdistance) & "  Radius: " & CStr(radius) & vbCrLf
            str &= "Inner angle = " & CStr(deg) & Chr(176) & " " & CStr(min) & "' " & CStr(sec) & "''"

            MessageBox.Show(str, "Angle", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region " Open and save "

    ''' <summary>
    ''' Both realize buttons share this handler.
    ''' </summary>
    Private Sub ButtonRealize2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRealize.Click, ButtonRealize2.Click
        realize()
    End Sub
    Private Sub OpenMapdrawDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenMapdrawDataFile.Click
        openfile()
    End Sub

    ''' <summary>
    ''' Shows a previously saved map image in a new FormImage without loading its project data. It
    ''' is allowed only while the data table is empty.
    ''' </summary>
    Private Sub OpenExistingMapImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenExistingMapImage.Click
        ' toprecord above 0 means rows are loaded, so the method stops before clearall can discard
        ' them.
        If toprecord > 0 Then
            Dim str As String = "You must clear the data table before you can display a map image of a previously saved project."
            str &= vbCrLf & vbCrLf & "To display the map image of the current project, press on the 'Finalize map' button."
            MessageBox.Show(str, "Open map image", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        clearall()
        OpenFileDialog1.Filter = "Graphics files (*.tif, png, bmp)|*.tif;*.png;*.bmp|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        Try
            OpenFileDialog1.InitialDirectory = initdirimage
        Catch ex As Exception

        End Try

        ' Cancelling the dialog leaves everything as it was, apart from the clearall already done.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim filename As String = OpenFileDialog1.FileName
        ' For a picked PDF, a PNG stored beside it under the same full name plus ".png" is opened
        ' instead, for example map.pdf.png. If that file is missing, a message is shown and
        ' nothing is opened.
        If Path.GetExtension(filename.ToLower) = ".pdf" Then
            filename &= ".png"
            If Not File.Exists(filename) Then
                MessageBox.Show("PDF files cannot be opened in Mapdraw.  Map images should be saved in TIF, PNG or BMP formats only.", "Open image", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        Try
            Dim b As Bitmap
            b = New Bitmap(filename)
            ' Only a bitmap whose width and height exactly match bmpsize is accepted; any other
            ' size is disposed and refused.
            If b.Width = bmpsize.Width And b.Height = bmpsize.Height Then
                ' ok
            Else
                MessageBox.Show("Only original images created with Mapdraw can be opened.", "Open image file", MessageBoxButtons.OK, MessageBoxIcon.Information)
                b.Dispose()
                Exit Sub
            End If

            ' The previous shared bmp is disposed before being replaced, and the loaded bitmap is
            ' disposed once cloned, so only the clone stays in use.
            If bmp IsNot Nothing Then bmp.Dispose()
            bmp = DirectCast(b.Clone(), System.Drawing.Bitmap)
            b.Dispose()
            b = Nothing

            ' The new image window has the back, label-editing and label-list saving actions
            ' disabled, and mCount is reset to 0 before it is shown.
            frmImage = New FormImage
            frmImage.ButtonBack.Enabled = False
            frmImage.ButtonEditLabels.Enabled = False
            frmImage.SaveCourseLabelListToolStripMenuItem.Enabled = False
            frmImage.PictureBox1.Image = bmp
            mCount = 0
            frmImage.Show()
            ' The remembered image folder is updated only after the image opened without error.
            initdirimage = Path.GetDirectoryName(filename)
        Catch ex As Exception
            MessageBox.Show("Error opening file. " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub SaveMapData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMapData.Click
        savefile()
    End Sub

    Private Sub PrintMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintMenu.Click
        MessageBox.Show("Please request the print from the map display window (after finalizing the map).", "Print", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub CloseMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseMenu.Click
        ' End stops the application at once, and only when closeit returns True.
        If closeit() Then End
    End Sub
    ''' <summary>
    ''' Each recent-file item clears the current data, opens the path in its slot, and only after
    ''' openfile2 returns sets currentfilename to that path.
    ''' </summary>
    Private Sub RecentFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecentFile1.Click
        clearall()
        openfile2(recentfiles(0))
        currentfilename = recentfiles(0)
    End Sub
    Private Sub RecentFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecentFile2.Click
        clearall()
        openfile2(recentfiles(1))
        currentfilename = recentfiles(1)
    End Sub
    Private Sub RecentFile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecentFile3.Click
        clearall()
        openfile2(recentfiles(2))
        currentfilename = recentfiles(2)
    End Sub
    Private Sub RecentFile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecentFile4.Click
        clearall()
        openfile2(recentfiles(3))
        currentfilename = recentfiles(3)
    End Sub
#End Region
#Region " Undo and Cut, Paste, Copy "

    Private Sub UndoToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenu.Click
        doundo()
    End Sub
    ''' <summary>
    ''' Undo goes to the description box when it has focus. Otherwise it goes to f(c, r), which is
    ''' focused first. Any exception, such as when no control is active, is ignored.
    ''' </summary>
    Public Sub doundo() Handles UndoToolStripMenuItem.Click
        Try
            If ActiveControl.Name = "TextBoxDescription" Then
                TextBoxDescription.Undo()
            Else
                f(c, r).Focus()
                f(c, r).Undo()
            End If
        Catch : End Try
    End Sub

    ''' <summary>
    ''' The cut entries of both menus share this handler, which calls docut.
    ''' </summary>
    Private Sub CutToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenu.Click, CutToolStripMenuItem.Click
        docut()
    End Sub
#End Region
End Class
