' Rotates bitmaps clockwise by any angle, clears and edits grid rows, builds the P, G and N tag
' pop-up menus, and measures and converts survey bearings. CalcCoordinates turns a start point and
' an end point into a distance and a bearing string. The bearing is quadrant style, such as North
' 36° 52' 12'' East, or a 360-degree azimuth, depending on the Azimuth flag. The coordinates
' handler feeds it the points array for a chosen row. Every angle converter rounds a value to
' whole seconds with CInt and then splits it into degrees, minutes and seconds. Row handlers work
' on the visible cell controls f and the backing arr, offset by the vertical scroll bar, and they
' set mapchanged or read errortext shared with the rest of the form.
Imports System.Runtime.InteropServices
Imports O2S.Components.PDF4NET.Graphics
Imports O2S.Components.PDF4NET

Partial Public Class Form1
    Inherits System.Windows.Forms.Form





    ''' <summary>
    ''' Rotates bmp clockwise by angle degrees. Right angles turn the passed bitmap in place and
    ''' return that same object. Other angles draw it onto a new, larger canvas and return a copy.
    ''' An angle of exactly 0 or 360 returns Nothing rather than the input.
    ''' </summary>
    Public Function rotate(ByVal bmp As System.Drawing.Bitmap, ByVal angle As Single) As System.Drawing.Bitmap
        Dim storeangle As Single
        If angle = 0 Or angle = 360 Then
            Return Nothing
        End If


        If angle = 90 Or angle = 180 Or angle = 270 Then


            ' RotateFlip alters bmp itself, so the caller's bitmap changes as well as being
            ' returned.
            If angle = 90 Then
                bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)

            ElseIf angle = 180 Then
                bmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
            ElseIf angle = 270 Then
                bmp.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End If
        Else




            Dim bOut As Bitmap
            Dim canvas As Graphics
            Dim pt1 As PointF, pt2 As PointF, pt3 As PointF
            Dim radians As Single
            Dim newCanvasHeight, newCanvasWidth As Int32

            ' The original angle is kept so the quarter turn at the end can still be chosen after
            ' angle is overwritten below.
            storeangle = angle

            ' Each angle is replaced by its distance to the next multiple of 90, so 30 becomes 60
            ' and 100 becomes 80. The tilted draw below turns the image counter-clockwise by that
            ' amount, and the later quarter turn makes up the rest. Angles below 0 or above 360
            ' match no branch and are used unchanged.
            If angle > 0 And angle < 90 Then
                angle = 90 - angle
            ElseIf angle > 90 And angle < 180 Then
                angle = 180 - angle
            ElseIf angle > 180 And angle < 270 Then
                angle = 270 - angle
            ElseIf angle > 270 And angle < 360 Then
                angle = 360 - angle
            End If


            radians = angle / 180 * Math.PI

            'calculate new canvas dimensions
            pt1 = New PointF(0, Math.Sin(radians) * bmp.Width)
            ' pt1, pt2 and pt3 are where the image's upper-left, upper-right and lower-left
            ' corners land. The top edge rises from the left border to the top border, tilting the
            ' picture counter-clockwise by angle inside a box that just holds it.
            pt2 = New PointF(Math.Cos(radians) * bmp.Width, 0)
            pt3 = New PointF(Math.Sin(radians) * bmp.Height, Math.Sin(radians) * bmp.Width + Math.Cos(radians) * bmp.Height)
            ' Example: a 100x50 image at 30 degrees uses angle 60, with sin 0.866 and cos 0.5.
            ' That gives width 50 + 43.3 and height 86.6 + 25, which the Int32 assignment rounds
            ' to 93 by 112; the 90-degree turn below makes the result 112 by 93.
            newCanvasWidth = Math.Cos(radians) * bmp.Width + Math.Sin(radians) * bmp.Height
            newCanvasHeight = Math.Sin(radians) * bmp.Width + Math.Cos(radians) * bmp.Height
            'create new bitmap and draw image on it
            bOut = New Bitmap(newCanvasWidth, newCanvasHeight)
            canvas = Graphics.FromImage(bOut)

            'draw to canvas
            canvas.DrawImage(bmp, New PointF() {pt1, pt2, pt3})

            ' For 30 degrees the draw tilts 60 counter-clockwise and Rotate90FlipNone adds 90
            ' clockwise, a net 30 clockwise. The 270 to 360 range gets no turn, because its
            ' counter-clockwise tilt of 360 minus angle already equals the clockwise angle.
            If storeangle > 0 And storeangle < 90 Then
                bOut.RotateFlip(RotateFlipType.Rotate90FlipNone)

            ElseIf storeangle > 90 And storeangle < 180 Then
                bOut.RotateFlip(RotateFlipType.Rotate180FlipNone)
            ElseIf storeangle > 180 And storeangle < 270 Then
                bOut.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End If

            'set new values
            bmp = CType(bOut.Clone, Bitmap)


        End If
        Return bmp

    End Function
   


    ''' <summary>
    ''' Empties columns 0 to nr_columns of the current row, both the on-screen cell control and the
    ''' data array. The data row is currentrow plus the scroll bar value, because f holds only the
    ''' rows on screen. An exception ends the loop silently, leaving earlier columns cleared and
    ''' mapchanged unset.
    ''' </summary>
    Public Sub clearrow()
        Try
            Dim a As Integer

            For a = 0 To nr_columns
                f(a, currentrow).Text = ""
                arr(currentrow + Me.VScrollBar1.Value, a) = ""
            Next
            mapchanged = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItemInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemInsertRow.Click
        insertrow()
    End Sub

    Private Sub MenuItemDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDeleteRow.Click
        deleterow()
    End Sub

    Private Sub MenuItemClearrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemClearrow.Click
        clearrow()
    End Sub


    ''' <summary>
    ''' Fills each of the three tag menus with ten entries (P0 to P9, G0 to G9, N0 to N9), all
    ''' routed to PGNContextMenu_Click. Items are appended, so a second call lists every entry
    ''' twice.
    ''' </summary>
    Public Sub createcontextmenus()

        Dim m As Menu.MenuItemCollection
        m = PGNContextMenu_P.MenuItems

        Dim a As Integer
        For a = 0 To 9
            m.Add(New MenuItem("P" & a, New EventHandler(AddressOf PGNContextMenu_Click)))
        Next

        m = Nothing
        m = PGNContextMenu_G.MenuItems
        For a = 0 To 9
            m.Add(New MenuItem("G" & a, New EventHandler(AddressOf PGNContextMenu_Click)))
        Next
        m = Nothing

        m = PGNContextMenu_N.MenuItems
        For a = 0 To 9
            m.Add(New MenuItem("N" & a, New EventHandler(AddressOf PGNContextMenu_Click)))
        Next
        m = Nothing

    End Sub
    ''' <summary>
    ''' Copies the caption of the chosen entry, such as G3, into the cell being edited.
    ''' </summary>
    Private Sub PGNContextMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim z As MenuItem
        z = CType(sender, MenuItem)
        currentcell.Text = z.Text
    End Sub

    ''' <summary>
    ''' Pops the P menu under the current cell, at its left edge and 30 pixels below its top in form
    ''' coordinates; the G and N handlers place their menus the same way.
    ''' </summary>
    Private Sub MenuItemPtag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemPtag.Click
        PGNContextMenu_P.Show(Me, New System.Drawing.Point(currentcell.Left, Me.currentcell.Top + 30))
    End Sub

    Private Sub MenuItemGtag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemGtag.Click
        PGNContextMenu_G.Show(Me, New System.Drawing.Point(currentcell.Left, Me.currentcell.Top + 30))
    End Sub


    Private Sub MenuItemNtag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemNtag.Click
        PGNContextMenu_N.Show(Me, New System.Drawing.Point(currentcell.Left, Me.currentcell.Top + 30))
    End Sub

    ''' <summary>
    ''' Returns a two-element String array: the distance to three decimals, and a bearing built from
    ''' a direction word, degrees-minutes-seconds and a second word. Differences are start minus
    ''' end, so an end point with smaller X reads West and one with smaller Y reads North.
    ''' </summary>
    Function CalcCoordinates(ByVal from_location As Drawing.PointF, ByVal to_location As Drawing.PointF) As Array
        Dim Results(1) As String, distancetext As String = ""
        Dim bearing As String = ""
        Dim azimuths As Double
        Dim bdegs As Integer
        Dim bmin As Integer, bsec As Integer
        Try

            Dim xdiff As Double = from_location.X - to_location.X
            Dim ydiff As Double = from_location.Y - to_location.Y
            Dim distance As Double = Math.Sqrt(xdiff * xdiff + ydiff * ydiff)
            Dim a1 As String = "", a2 As String = ""
            ' Identical points give "0.000" for both parts, which also keeps the division inside
            ' Acos below from seeing a zero distance.
            If distance = 0 Then
                Results(0) = "0.000"
                Results(1) = "0.000"
                Return Results
            End If

            distancetext = distance.ToString("0.000")
            ' Gaps shorter than 0.02 keep their distance but get no bearing, so Results(1) ends up
            ' as two spaces.
            If distance >= 0.02 Then

                Dim anglerad As Double

                'calculate angle	
                If xdiff < 0.001 And xdiff > -0.001 Then xdiff = 0
                If ydiff < 0.001 And ydiff > -0.001 Then ydiff = 0

                ' Differences within 0.001 of zero were snapped to exactly zero so the axis tests
                ' below can match. Acos yields 0 to 180 degrees from the X axis and cannot tell up
                ' from down, so the sign of ydiff decides that below.
                anglerad = Math.Acos(xdiff / distance)
                azimuths = anglerad * 180 / Math.PI
                If azimuths < 0.001 And azimuths > -0.001 Then azimuths = 0

                ' In quadrant mode, moves along an axis get a single word and a zero angle; other
                ' moves have their angle from the X axis turned into one from the vertical.
                ' Example: (0,0) to (3,-4) gives xdiff -3, ydiff 4 and Acos(-0.6) = 126.87, so
                ' North East with 126.87 - 90 = 36.87.
                If Azimuth = False Then
                    If xdiff > 0 And ydiff = 0 Then
                        azimuths = 0
                        a1 = "West"
                        a2 = ""
                    ElseIf xdiff < 0 And ydiff = 0 Then
                        azimuths = 0
                        a1 = "East"
                        a2 = ""

                    ElseIf ydiff > 0 And xdiff = 0 Then
                        azimuths = 0
                        a1 = "North"
                        a2 = ""

                    ElseIf ydiff < 0 And xdiff = 0 Then
                        azimuths = 0
                        a1 = "South"
                        a2 = ""
                    End If

                    If ydiff > 0 Then

                        Select Case azimuths
                            Case 0

                            Case Is < 90
                                a1 = "North"
                                a2 = "West"
                                azimuths = 90 - azimuths


                            Case Is < 180
                                a1 = "North"
                                a2 = "East"
                                azimuths = azimuths - 90


                        End Select
                    ElseIf ydiff < 0 Then
                        Select Case azimuths
                            Case 0

                            Case Is < 90
                                a1 = "South"
                                a2 = "West"
                                azimuths = 90 - azimuths


                            Case Is < 180
                                a1 = "South"
                                a2 = "East"
                                azimuths = azimuths - 90


                        End Select

                    End If

                    If azimuths < 0 Then azimuths = azimuths + 360
                    If azimuths >= 360 Then azimuths = azimuths - 360
                Else
                    ' In azimuth mode, an end point with smaller Y subtracts 90, so (0,0) to
                    ' (3,-4) gives 36.87. By the same step, (0,0) to (-3,-4) gives 53.13 - 90 =
                    ' -36.87, which the wrap below lifts to 323.13.
                    If ydiff > 0 Then

                        azimuths = azimuths - 90
                    Else
                        ' Example: from (0,0) to (3,4) gives Acos(-0.6) = 126.87, then 360 -
                        ' (126.87 + 90) = 143.13. A level line gives 90 east and 270 west.
                        azimuths = 360 - (azimuths + 90)
                    End If
                    If azimuths < 0 Then azimuths = azimuths + 360
                    If azimuths >= 360 Then azimuths = azimuths - 360
                End If
            Else
                a1 = ""
                a2 = ""
                azimuths = 0
            End If

            ' A zero angle, from an axis move or a short gap, produces no numbers. Otherwise
            ' 36.8699 rounds to 132732 seconds, split into 36 degrees, 52 minutes and 12 seconds,
            ' and reads North 36°  52'  12'' East.
            If azimuths > 0 Then
                Dim bsecs As Integer
                bsecs = CInt(azimuths * 3600)
                bdegs = bsecs \ 3600
                bsecs = bsecs - bdegs * 3600
                bmin = bsecs \ 60
                bsec = bsecs - (bmin * 60)
                ' At a rounded 90 degrees the second word is dropped. In quadrant mode that also
                ' suppresses the numbers, leaving only the first word.
                If bdegs = 90 Then a2 = ""


                If a2 <> "" Or Azimuth = True Then
                    ' Seconds are left off when they round to zero.
                    If bsec > 0 Then
                        bearing = bdegs & Chr(176) & "  " & bmin & "'  " & bsec & "''"
                    Else
                        bearing = bdegs & Chr(176) & "  " & bmin & "'  "
                    End If
                End If

            End If

            Results(0) = distancetext

            Results(1) = a1 & " " & bearing & " " & a2
            Return Results

        Catch
            MessageBox.Show("Error calculating gap.", "Error23", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Results(0) = "unknown"
            Results(1) = "unknown"
            Return Results
        End Try
    End Function

    Private Sub MenuItemMapEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        realize()
    End Sub

    ''' <summary>
    ''' Asks for a 1-based row number, defaulting to r + 1. Shows that row's start and end points,
    ''' with the distance and bearing from CalcCoordinates, in TextBoxInfo and in a message box.
    ''' </summary>
    Private Sub MenuItemCoordinates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try


            Dim a1 As String
            Dim c As Integer
            c = CInt(Val(InputBox("Enter the row number for which you like to obtain the coordinates.", "Coordinates", CStr(r + 1), 100, 100)))
            ' Val reads only a leading number, so Cancel, an empty entry or plain text gives 0 and
            ' quits. Only the upper bound is tested here; any other bad row fails at the array
            ' access and is reported by the Catch.
            If c = 0 Then Exit Sub
            If c > toprecord + 1 Then
                MessageBox.Show("Incorrect row number.  Row number must be between 1 and " & toprecord + 1 & ".", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' drawmap_prepare runs and queued window messages are processed before points is read.
            Me.drawmap_prepare(False, True, False)
            Application.DoEvents()
            Dim Results(1) As String
            ' Column 1 of points is the row's start location and column 2 its end, as the text
            ' below labels them.
            Results = CType(CalcCoordinates(points(c - 1, 1), points(c - 1, 2)), String())


            a1 = "Coordinates for row: " & c & vbCrLf & "Start-Location: " & points(c - 1, 1).X.ToString("0.00") & " x " & points(c - 1, 1).Y.ToString("0.00") & vbCrLf & "End-Location: " & points(c - 1, 2).X.ToString("0.00") & " x " & points(c - 1, 2).Y.ToString("0.00") & vbCrLf
            a1 &= "Distance: " & Results(0) & vbTab
            a1 &= "Angle: " & Results(1)

            Me.TextBoxInfo.Text = a1
            MessageBox.Show(a1, "Coordinates", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Coordinates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a decimal angle to degrees, minutes and seconds; for example, 10.125 becomes 36450
    ''' seconds, split into 10°  7'  30''. Zero, negative or non-numeric entries show nothing.
    ''' </summary>
    Private Sub ConvertDecAngle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertDecAngle.Click
        Dim response As String
        Dim valu As Single

        response = InputBox("Please enter the angle in decimal format, for example 10.125.", "Decimal Angle Conversion", "", 100, 100)
        valu = CSng(Val(response))
        Try
            If valu > 0 Then
                Dim bsecs As Integer = CInt(valu * 3600)
                Dim bdegs, bmin, bsec As Integer
                bdegs = bsecs \ 3600
                bsecs = bsecs - bdegs * 3600
                bmin = bsecs \ 60
                bsec = bsecs - (bmin * 60)
                Dim s As String
                s = valu & " = " & bdegs & Chr(176) & "  " & bmin & "'  " & bsec & "''"
                MessageBox.Show(s, "Decimal Conversion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.TextBoxInfo.Text = s
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Turns a 0 to 360 azimuth into a quadrant bearing; entries of zero, below zero or above 360
    ''' show nothing. The first upper bound reached picks the case, so exactly 90 reads North East
    ''' and exactly 180 reads South East.
    ''' </summary>
    Private Sub ConvertAzimuth2NS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertAzimuth2NS.Click
        Dim response As String
        Dim valu As Single

        Dim bdegs, bmin, bsec As Integer
        response = InputBox("Please enter the 360-degree-based angle in decimal format, for example 10.125.", "Azimuth Angle Conversion", "", 100, 100)
        valu = CSng(Val(response))
        If valu = 0 Then
        Else
            If valu > 0 Then
                Dim q1, q2 As String
                q1 = ""
                q2 = ""
                If valu > 360 Then Exit Sub
                Select Case valu
                    Case Is <= 90
                        q1 = "North"
                        q2 = "East"
                        Dim valus As Integer = CInt(valu * 3600)
                        bdegs = valus \ 3600
                        valus = valus - bdegs * 3600
                        bmin = valus \ 60
                        bsec = valus - (bmin * 60)

                    ' The South East and North West cases take minutes and seconds from
                    ' convert_reciprocal. Their degrees are the absolute distance of its degree
                    ' part from 90 or 270.
                    Case Is <= 180
                        q1 = "South"
                        q2 = "East"
                        Dim valus As Integer = CInt(valu * 3600)
                        bdegs = valus \ 3600
                        valus = valus - bdegs * 3600
                        bmin = valus \ 60
                        bsec = valus - (bmin * 60)
                        Dim b() As Integer
                        b = convert_reciprocal(bdegs, bmin, bsec)
                        bdegs = Math.Abs(b(0))
                        bmin = b(1)
                        bsec = b(2)
                        bdegs = Math.Abs(bdegs - 90)
                    ' This quadrant needs only the degrees reduced: 200.5 splits into 200° 30' 0''
                    ' and becomes South 20° 30' 0'' West.
                    Case Is <= 270
                        q1 = "South"
                        q2 = "West"
                        Dim valus As Integer = CInt(valu * 3600)
                        bdegs = valus \ 3600
                        valus = valus - bdegs * 3600
                        bmin = valus \ 60
                        bsec = valus - (bmin * 60)
                        bdegs = bdegs - 180
                    Case Is <= 360
                        q1 = "North"
                        q2 = "West"
                        Dim valus As Integer = CInt(valu * 3600)
                        bdegs = valus \ 3600
                        valus = valus - bdegs * 3600
                        bmin = valus \ 60
                        bsec = valus - (bmin * 60)
                        Dim b() As Integer
                        b = convert_reciprocal(bdegs, bmin, bsec)
                        bdegs = Math.Abs(b(0))
                        bmin = b(1)
                        bsec = b(2)

                        bdegs = Math.Abs(bdegs - 270)
                End Select
                Dim s As String
                s = valu & " = " & q1 & " " & bdegs & Chr(176) & " " & bmin & "' " & bsec & "'' " & q2

                MessageBox.Show(s, "Aximuth Conversion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.TextBoxInfo.Text = s


            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads a quadrant bearing such as N,10,40,25,W and shows the matching azimuth. Five commas
    ''' are appended so Split always yields at least five fields; missing fields come out empty and
    ''' Val turns them into 0.
    ''' </summary>
    Private Sub ConvertNS2Azimuth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertNS2Azimuth.Click
        Try
            Dim t As String
            Dim v1 As Single, bdegs1 As Int32, bmin1 As Int32, bsecs1 As Int32, bsec1 As Int32
            Dim angle1 As String
            Dim s, x As String
            Dim angleparts() As String

            t = "This calculation converts the NorthSouth-based angles to Azimuth 360-based degrees.  "
            t &= vbCrLf & vbCrLf & "Enter the angle to be converted in the following format: N,10,40,25,W"
            s = InputBox(t, "Angle Reciprocal", "")

            If s.Trim <> "" Then
                s = s.ToUpper
                angle1 = s
                s &= ",,,,,"
                angleparts = s.Split(CChar(","))
                angleparts(0) = angleparts(0).Trim
                angleparts(1) = Val(angleparts(1))
                angleparts(2) = Val(angleparts(2))
                angleparts(3) = Val(angleparts(3))
                angleparts(4) = angleparts(4).Trim
                Dim i As Integer = 0
                ' The first field must be N or S and the last E or W. Anything else sets i and
                ' shows the format warning.
                If angleparts(0) <> "" Then
                    If angleparts(0) = "S" Or angleparts(0) = "N" Then

                    Else
                        i = 1
                    End If
                Else
                    i = 1
                End If

                If angleparts(4) <> "" Then
                    If angleparts(4) = "E" Or angleparts(4) = "W" Then

                    Else
                        i = 1
                    End If
                Else
                    i = 1
                End If

                If i = 1 Then MessageBox.Show("Incorrect entry format.  Format must be in the like N,10,40,25,W", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub

                ' The numeric fields were stored back as text, and a + with a numeric operand adds
                ' them as numbers: 10 + (40 * 60 + 25) / 3600 = 10.6736.
                v1 = CSng(angleparts(1) + (angleparts(2) * 60 + angleparts(3)) / (60 * 60))
                ' North East keeps the value, South East is 180 minus it, South West 180 plus it,
                ' and North West 360 minus it. So N,10,40,25,W gives 349.3264, shown as 349°  19'
                ' 35''.
                If angleparts(0) = "N" And angleparts(4) = "E" Then
                    v1 = v1
                ElseIf angleparts(0) = "S" And angleparts(4) = "E" Then
                    v1 = 180 - v1
                ElseIf angleparts(0) = "S" And angleparts(4) = "W" Then
                    v1 = 180 - (-v1)
                ElseIf angleparts(0) = "N" And angleparts(4) = "W" Then
                    v1 = -v1 + 360
                End If

                ' A zero result, such as N,0,0,0,E, displays nothing. Every error in this handler
                ' is swallowed by the empty Catch.
                If v1 > 0 Then
                    bsecs1 = CInt(v1 * 3600)
                    bdegs1 = bsecs1 \ 3600
                    bsecs1 = bsecs1 - bdegs1 * 3600
                    bmin1 = bsecs1 \ 60
                    bsec1 = bsecs1 - (bmin1 * 60)
                    If bsec1 > 0 Then
                        x = bdegs1 & Chr(176) & "  " & bmin1 & "'  " & bsec1 & "''"
                    Else
                        x = bdegs1 & Chr(176) & "  " & bmin1 & "'  "
                    End If

                    s = angle1 & " = " & x
                    MessageBox.Show(s, "Azimuth Conversion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.TextBoxInfo.Text = s
                End If
            Else
                Exit Sub
            End If
        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Each of the four recent-file items opens its own slot, 0 to 3, of recentfiles.
    ''' </summary>
    Private Sub MenuItemRecentFile0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        openfile2(Me.recentfiles(0))
    End Sub

    Private Sub MenuItemRecentFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openfile2(Me.recentfiles(1))
    End Sub

    Private Sub MenuItemRecentFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openfile2(Me.recentfiles(2))
    End Sub

    Private Sub MenuItemRecentFile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openfile2(Me.recentfiles(3))
    End Sub

    ''' <summary>
    ''' Validates rows 0 to toprecord and gathers each failing row, numbered from 1, with the
    ''' errortext left by validaterow, into one message. datavalidated is cleared before every row's
    ''' call rather than once for the whole run.
    ''' </summary>
    Private Sub ValidateAllEntries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidateAllEntries.Click
        Try

            Dim s As String = ""
            For rr As Integer = 0 To toprecord

                datavalidated = False
                Dim res2 As Int32 = validaterow(rr, "all")
                If res2 <> 0 Then s &= "Error in Line " & rr + 1 & vbCrLf & errortext & vbCrLf & vbCrLf

            Next
            If s = "" Then
                MessageBox.Show("Validation completed.  No errors found.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                s &= vbCrLf & vbCrLf & "Please correct entries, then run this test again."
                MessageBox.Show(s, "Validation", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch

            MessageBox.Show("Error encountered running the validation.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
