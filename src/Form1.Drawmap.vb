Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots records 0 to toprecord of temp on a new white page bmp and shows it in PictureBox1.
    ''' The courses run from (0, 0) in map units, X east and Y south as on the screen. A tag acts at
    ''' the end of its row's line: B makes it the point of beginning, Pn keeps it, Gn draws a line
    ''' on to kept point n, C a line back to the point of beginning, Nn starts a new lot at point n
    ''' with no line. The area, perimeter and line count start again at B and N. Leaves points,
    ''' curves, arr_sections (by record, empty where no line is drawn) and nr_paths for the map
    ''' window, and with calc the figures in acreage_text. final adds the description, the scale
    ''' and acreage as their boxes ask, corners and disclaimer, and leaves room for the line list of
    ''' drawcoursetable.
    ''' </summary>
    Public Sub drawmap(ByVal toprecord As Integer, ByVal final As Boolean, ByVal calc As Boolean, ByVal balance As Boolean)
        Dim i, k, startrow As Integer
        Dim tag, unit, s As String
        Dim angle, lastangle, dist, radius, chord, side, sqarea, lastscale As Single
        Dim endpoint, center As PointF
        Dim arcrect(toprecord) As RectangleF, arcstart(toprecord), arcsweep(toprecord) As Single
        Dim drawn(toprecord) As Boolean
        Try
            unit = IIf(metrics = 0, "'", " " & metrics_str)
            currentlocation = New PointF(0, 0)
            pointofbeginning = currentlocation
            Array.Clear(pointoforigin, 0, 10)
            cum_x = 0 : cum_y = 0 : cum_area_line = 0 : cum_area_curve_left = 0 : cum_area_curve_right = 0
            cum_perimeter = 0 : nr_lines = 0 : multi_lot = False
            pth = New Drawing2D.GraphicsPath
            ' Balancing moves only the lines after the last point of beginning, which are the
            ' lines nr_lines counted.
            For i = 0 To toprecord
                If temp(i, 9) = "B" Then startrow = i + 1
            Next

            For i = 0 To toprecord
                tag = temp(i, 9) & ""
                angle = temp(i, 1)
                dist = temp(i, 5)
                radius = temp(i, 7)
                points(i, 1) = currentlocation
                endpoint = currentlocation
                s = ""
                If tag.StartsWith("N") Then
                    endpoint = pointoforigin(Val(tag.Substring(1)))
                ElseIf tag = "C" Or tag.StartsWith("G") Then
                    If tag = "C" Then endpoint = pointofbeginning Else endpoint = pointoforigin(Val(tag.Substring(1)))
                    Dim res() As String = CalcCoordinates(currentlocation, endpoint)
                    s = res(1).Trim & " " & res(0) & unit
                ElseIf radius > 0 Then
                    ' A chord becomes the arc length and the bearing at the start of the curve. A
                    ' curve with no direction goes on along the end of the previous line.
                    If temp(i, 6) > 0 Then
                        Dim ca() As Single = chord2distance(temp(i, 6), radius, angle, temp(i, 8))
                        dist = ca(0)
                        angle = ca(1)
                    ElseIf arr(i, 0) & arr(i, 1) & arr(i, 2) & arr(i, 3) = "" Then
                        angle = lastangle
                    End If
                    ' Drawing degrees turn clockwise: the centre of a right curve lies 90 degrees
                    ' to the right of the bearing and the arc sweeps forward; a left one mirrors it.
                    side = IIf(temp(i, 8) = "L", -1, 1)
                    center.X = currentlocation.X + radius * Math.Cos((angle + side * 90) * Math.PI / 180)
                    center.Y = currentlocation.Y + radius * Math.Sin((angle + side * 90) * Math.PI / 180)
                    arcstart(i) = angle - side * 90
                    arcsweep(i) = side * dist / radius * 180 / Math.PI
                    arcrect(i) = New RectangleF(center.X - radius, center.Y - radius, radius * 2, radius * 2)
                    endpoint.X = center.X + radius * Math.Cos((arcstart(i) + arcsweep(i)) * Math.PI / 180)
                    endpoint.Y = center.Y + radius * Math.Sin((arcstart(i) + arcsweep(i)) * Math.PI / 180)
                    curves(i, 0) = dist
                    curves(i, 1) = IIf(side < 0, 1, 2)
                    lastangle = angle + arcsweep(i)
                ElseIf dist > 0 Then
                    endpoint.X = currentlocation.X + dist * Math.Cos(angle * Math.PI / 180)
                    endpoint.Y = currentlocation.Y + dist * Math.Sin(angle * Math.PI / 180)
                    ' CreateBalancedMap spreads the gap evenly: each line gives up its share.
                    If balance And i >= startrow Then
                        endpoint.X -= diff_xx
                        endpoint.Y -= diff_yy
                    End If
                    nr_lines += 1
                    lastangle = angle
                End If

                drawn(i) = Not tag.StartsWith("N") And endpoint <> currentlocation
                If drawn(i) Then
                    If s = "" Then
                        ' The course as typed, e.g. S 45° E 1000'.
                        s = arr(i, 0)
                        If arr(i, 1) <> "" Then s &= " " & arr(i, 1) & Chr(176)
                        If arr(i, 2) <> "" Then s &= " " & arr(i, 2) & "'"
                        If arr(i, 3) <> "" Then s &= " " & arr(i, 3) & """"
                        s = (s & " " & arr(i, 4)).Trim
                        If radius = 0 Then
                            s &= " " & temp(i, 5) & unit
                        ElseIf temp(i, 6) > 0 Then
                            s &= " Chord " & temp(i, 6) & unit & " Radius " & temp(i, 7) & unit & " " & temp(i, 8)
                        Else
                            s &= " Arc " & temp(i, 5) & unit & " Radius " & temp(i, 7) & unit & " " & temp(i, 8)
                        End If
                    End If
                    k += 1
                    arr_sections(i, 0) = k
                    arr_sections(i, 1) = s.Trim
                    ' The area runs along the chord; the segments between chord and arc are added
                    ' after the loop.
                    chord = Math.Sqrt((endpoint.X - currentlocation.X) ^ 2 + (endpoint.Y - currentlocation.Y) ^ 2)
                    calculateacreage(chord, Math.Atan2(endpoint.Y - currentlocation.Y, endpoint.X - currentlocation.X) * 180 / Math.PI)
                    pth.StartFigure()
                    If arcsweep(i) <> 0 Then
                        cum_perimeter += dist
                        If calc Then
                            If side < 0 Then
                                cum_area_curve_left += CalculateArcArea(dist, chord, radius)
                            Else
                                cum_area_curve_right += CalculateArcArea(dist, chord, radius)
                            End If
                        End If
                        pth.AddArc(arcrect(i), arcstart(i), arcsweep(i))
                    Else
                        cum_perimeter += chord
                        pth.AddLine(currentlocation, endpoint)
                    End If
                End If
                points(i, 2) = endpoint
                points(i, 0) = New PointF((currentlocation.X + endpoint.X) / 2, (currentlocation.Y + endpoint.Y) / 2)
                currentlocation = endpoint

                If tag = "B" Or tag.StartsWith("N") Then
                    pointofbeginning = currentlocation
                    cum_x = 0 : cum_y = 0 : cum_area_line = 0 : cum_area_curve_left = 0 : cum_area_curve_right = 0
                    cum_perimeter = 0 : nr_lines = 0
                    If tag.StartsWith("N") Then multi_lot = True
                ElseIf tag.StartsWith("P") Then
                    pointoforigin(Val(tag.Substring(1))) = currentlocation
                End If
            Next
            nr_paths = k

            ' A positive line area is a clockwise traverse: a right curve then bulges outward and
            ' a left one inward; counterclockwise the other way round.
            If cum_area_line >= 0 Then
                sqarea = cum_area_line + cum_area_curve_right - cum_area_curve_left
            Else
                sqarea = -cum_area_line + cum_area_curve_left - cum_area_curve_right
            End If
            acreage_raw = sqarea * feetratio * feetratio / 43560
            If calc Then
                acreage_text = "Area: " & acreage_raw.ToString("0.0000") & " acres (" & sqarea.ToString("0.00") & " sq " & metrics_str & ")" & vbCrLf
                acreage_text &= "Perimeter: " & cum_perimeter.ToString("0.00") & " " & metrics_str & vbCrLf & calc_gap()
                TextBoxInfo.Text = acreage_text
            End If

            ' The page is 300 pixels an inch. The final page keeps the top for the description,
            ' scale and acreage, the foot for the disclaimer and the line list's place free.
            bmp = New Bitmap(bmpsize.Width, bmpsize.Height)
            bmp.SetResolution(300, 300)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim fnt As New Font(DefaultFontname, DefaultFontsize, DefaultFontstyle)
            Dim area As New RectangleF(150, 150, bmpsize.Width - 300, bmpsize.Height - 300)
            Dim headsize As SizeF
            If final Then
                If Coursetable = 1 Then area.Width -= 520
                s = TextBoxDescription.Text.Trim
                If CheckBoxShowScale.Checked Then s &= vbCrLf & "Scale"
                If CheckBoxShowAcres.Checked Then s &= vbCrLf & "Area"
                headsize = g.MeasureString(s.Trim, fnt, CInt(area.Width))
                area.Y += headsize.Height + 50
                area.Height = bmpsize.Height - area.Y - 350
                If Coursetable = 0 Then area.Height -= Math.Max(4, CInt((nr_paths + 1) / 4)) * 40
            End If

            ' The scale, in feet per inch, is a whole number that fits the map in the area.
            Dim bounds As RectangleF = pth.GetBounds()
            scaleratio = Math.Min(area.Width / Math.Max(bounds.Width, 1), area.Height / Math.Max(bounds.Height, 1))
            lastscale = Math.Ceiling(300 * feetratio / scaleratio)
            If promptScale And final Then
                frmInput.Text = "Map scale"
                frmInput.Label1.Text = "Scale: 1 inch = how many feet?"
                frmInput.TextBox1.Text = IIf(lastselectedscale > 0, lastselectedscale, lastscale)
                If frmInput.ShowDialog() = DialogResult.OK And Val(frmInput.TextBox1.Text) > 0 Then lastselectedscale = Val(frmInput.TextBox1.Text)
            End If
            If promptScale And lastselectedscale > 0 Then lastscale = lastselectedscale
            scaleratio = 300 * feetratio / lastscale
            translateoffsetx = area.X + (area.Width - bounds.Width * scaleratio) / 2 - bounds.X * scaleratio
            translateoffsety = area.Y + (area.Height - bounds.Height * scaleratio) / 2 - bounds.Y * scaleratio

            Dim tp = Function(p As PointF) New PointF(p.X * scaleratio + translateoffsetx, p.Y * scaleratio + translateoffsety)
            For i = 0 To toprecord
                If drawn(i) Then
                    getpenspec(temp(i, 10), i)
                    ' The small map in the data window needs the wider pen to show.
                    Dim pn As New Pen(pens_color(i), IIf(final, 4, 10) * IIf(CheckBoxThickLines.Checked, 2, 1))
                    pn.DashStyle = dashstyle(i)
                    If arcsweep(i) <> 0 Then
                        g.DrawArc(pn, arcrect(i).X * scaleratio + translateoffsetx, arcrect(i).Y * scaleratio + translateoffsety, arcrect(i).Width * scaleratio, arcrect(i).Height * scaleratio, arcstart(i), arcsweep(i))
                    Else
                        g.DrawLine(pn, tp(points(i, 1)), tp(points(i, 2)))
                    End If
                    pn.Dispose()
                    If final And corners Then
                        g.DrawEllipse(Pens.Black, tp(points(i, 1)).X - 12, tp(points(i, 1)).Y - 12, 24, 24)
                        g.DrawEllipse(Pens.Black, tp(points(i, 2)).X - 12, tp(points(i, 2)).Y - 12, 24, 24)
                    End If
                End If
            Next
            If final Then
                s = TextBoxDescription.Text.Trim
                If CheckBoxShowScale.Checked Then s &= vbCrLf & "Scale: 1 inch = " & lastscale & " feet"
                If CheckBoxShowAcres.Checked Then s &= vbCrLf & "Area: " & acreage_raw.ToString("0.0000") & " acres"
                g.DrawString(s.Trim, fnt, Brushes.Black, New RectangleF(150, 150, area.Width, headsize.Height + 50))
                If disclaimer Then g.DrawString(disclaimertext, fnt, Brushes.Black, 150, bmpsize.Height - 170)
            End If
            g.Dispose()
            fnt.Dispose()

            ratiox = bmpsize.Width / w
            ratioy = bmpsize.Height / h
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            PictureBox1.Image = bmp.GetThumbnailImage(w, h, Nothing, IntPtr.Zero)
            ' Clear all and the designer disable these until the table holds a map again.
            If toprecord >= 0 Then
                ButtonRealize.Enabled = True
                ButtonRealize2.Enabled = True
                SaveMapData.Enabled = True
                ToolStripMenuCreatebackup.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error41", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
