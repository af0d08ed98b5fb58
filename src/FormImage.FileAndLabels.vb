' Handles the map window's file output, label drawing and menu chrome. Printing and saving both
' work on bmp3, a 300 dpi copy of the map bitmap bmp with its own Graphics gt, rebuilt before
' savemarkup is called. drawsections_auto draws each section label onto bmp along its path, using
' the per-section paths_* settings, the temp, curves and points arrays, and the Labels mode. It
' then refreshes the PictureBox thumbnail. The label list box feeds editlabels, the copy button
' and the reference-list export; the menu buttons share one hoverborder flag for their borders.
Imports System.IO
Imports O2S.Image2PDF
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class FormImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the map as a single page, shrinking it to fit the page bounds while keeping its
    ''' aspect ratio, and never enlarging it.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim imageheight As Integer, imagewidth As Integer, pagewidth As Integer, pageheight As Integer
        Dim ratio As Single, widthratio As Single, heightratio As Single
        Dim destrect As Rectangle
        Try
            ' Any copy left from an earlier print or save is released before a fresh one is made,
            ' so only one bmp3/gt pair exists at a time.
            If bmp3 IsNot Nothing Then
                bmp3.Dispose()
                bmp3 = Nothing
            End If
            If gt IsNot Nothing Then
                gt.Dispose()
                gt = Nothing
            End If

            ' The print works on a copy so the on-screen bitmap bmp is left unchanged; savemarkup
            ' runs only after this copy and gt exist.
            bmp3 = New Bitmap(bmp)
            bmp3.SetResolution(300, 300)
            gt = Graphics.FromImage(bmp3)

            savemarkup()

            pagewidth = PrintDocument1.DefaultPageSettings.Bounds.Width
            pageheight = PrintDocument1.DefaultPageSettings.Bounds.Height
            PrintDocument1.DocumentName = "Mapdraw"

            imageheight = bmp3.Height
            imagewidth = bmp3.Width

            ' Pixel size is compared with the page bounds; if either side is too big, the smaller
            ' ratio is used so both sides fit. Example: a 3300x2550 image on an 850x1100 page
            ' gives widthratio about 0.258 and heightratio about 0.431, so 0.258 is used and the
            ' image is drawn about 850x657.
            If imagewidth > pagewidth Or imageheight > pageheight Then
                widthratio = pagewidth / imagewidth
                heightratio = pageheight / imageheight
                If widthratio > heightratio Then
                    ratio = heightratio
                Else
                    ratio = widthratio
                End If
            Else
                ratio = 1
            End If
            ' The Single products are converted to Integer here, so the drawn size is rounded to
            ' whole units.
            destrect = New Rectangle(0, 0, imagewidth * ratio, imageheight * ratio)
            e.Graphics.DrawImage(bmp3, destrect)

            ' Everything fits on one page, so printing ends after this page.
            e.HasMorePages = False
        Catch ex As Exception
            MessageBox.Show("Error encountered when printing.", "Printing", MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub openfile()

    End Sub

    ''' <summary>
    ''' Saves the map as PNG, TIFF, BMP or PDF. Choosing the format by the file's extension, it
    ''' shows its own overwrite prompt because OverwritePrompt is turned off.
    ''' </summary>
    Public Sub savefile() Handles SaveMapimageToolStripMenuItem.Click
        Dim result As DialogResult, initdir As String, openfilename As String, filetype As String
        Dim pg As PDFDocument = Nothing, pconversionoptions As ImageConversionOptions = Nothing, temps As String
        Dim filetypestartup As String
        Try
            SaveFileDialog1.Filter = "PNG File (*.png)|*.png|TIFF File (*.tif)|*.tif|BMP File (*.bmp)|*.bmp|PDF File (*.pdf)|*.pdf"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.CheckFileExists = False
            SaveFileDialog1.OverwritePrompt = False
            ' The dialog starts from the last image name. A name with no extension gets ".png",
            ' e.g. "C:\maps\course" is offered as "course.png"; with no previous name, the last
            ' image folder is used.
            If defaultfilenameimage <> "" Then
                SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(defaultfilenameimage)
                temps = Path.GetExtension(defaultfilenameimage)
                If temps = "" Then  'there is no file extension
                    SaveFileDialog1.FileName = Path.GetFileNameWithoutExtension(defaultfilenameimage) & ".png"
                Else
                    SaveFileDialog1.FileName = Path.GetFileName(defaultfilenameimage)
                End If
            Else
                SaveFileDialog1.InitialDirectory = initdirimage
            End If

            openfilename = ""
            ' The dialog is shown again until the user cancels or picks a name whose extension is
            ' not .map or .txt. The comparison uses the lower-cased extension, so ".TXT" is
            ' refused too.
            Do
                result = SaveFileDialog1.ShowDialog()
                If result = DialogResult.OK Then
                    openfilename = SaveFileDialog1.FileName
                    filetype = Path.GetExtension(openfilename)
                    If filetype <> "" Then
                        filetype = filetype.ToLower()
                    End If
                    If filetype = ".map" Or filetype = ".txt" Then
                        MessageBox.Show("Invalid extension name.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        Exit Do
                    End If
                Else
                    Exit Sub
                End If
            Loop

            ' The replacement for the dialog's own overwrite prompt; answering No leaves the file
            ' and all state as they were.
            If System.IO.File.Exists(openfilename) Then
                temps = openfilename & " file already exists.  OK to overwrite the file?  Action cannot be undone."
                If MessageBox.Show(temps, "Overwrite file?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' The data file name is seeded only when none is set: folder plus base name with no
            ' extension. For example, "C:\maps\course.png" gives "C:\maps\course".
            If defaultfilenamedata = "" Then
                defaultfilenamedata = Path.GetDirectoryName(openfilename) & "\" & Path.GetFileNameWithoutExtension(openfilename)
            End If
            defaultfilenameimage = openfilename

            If bmp3 IsNot Nothing Then
                bmp3.Dispose()
                bmp3 = Nothing
            End If
            If gt IsNot Nothing Then
                gt.Dispose()
                gt = Nothing
            End If

            ' Same copy-and-markup preparation as printing, so the saved file holds bmp3 at 300
            ' dpi rather than bmp itself.
            bmp3 = New Bitmap(bmp)
            bmp3.SetResolution(300, 300)
            gt = Graphics.FromImage(bmp3)

            savemarkup()

            Application.DoEvents()

            filetypestartup = Path.GetExtension(openfilename)
            filetypestartup = filetypestartup.ToLower()
            ' The format follows the lower-cased extension; any extension not listed here, such as
            ' ".jpg", is still written as PNG data under the chosen name.
            Select Case filetypestartup
                Case ".bmp"
                    bmp3.Save(openfilename, System.Drawing.Imaging.ImageFormat.Bmp)
                Case ".png"
                    bmp3.Save(openfilename, System.Drawing.Imaging.ImageFormat.Png)
                Case ".tif"
                    bmp3.Save(openfilename, System.Drawing.Imaging.ImageFormat.Tiff)
                Case ".pdf"
                    Try
                        Application.DoEvents()
                        pconversionoptions = New ImageConversionOptions
                        ' PDF page size in points is pixels divided by dpi times 72. For example,
                        ' 3000 pixels at the 300 dpi set above is 10 inches, or 720 points.
                        pconversionoptions.PageWidth = bmp3.Width / bmp3.HorizontalResolution * 72
                        pconversionoptions.PageHeight = bmp3.Height / bmp3.VerticalResolution * 72
                        pg = PDFDocument.CreateFromImage(bmp3, pconversionoptions)
                        pg.DocumentInformation.Creator = "Image2PDF O2sol"
                        pg.Save(openfilename)
                        pg.Dispose()
                        ' Besides the PDF, a PNG copy is written next to it with ".png" appended
                        ' to the full name, e.g. "map.pdf.png".
                        bmp3.Save(openfilename & ".png", System.Drawing.Imaging.ImageFormat.Png)
                    Catch ex As Exception
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        MessageBox.Show("Error encountered creating PDF file.  " & vbCrLf & ex.Message, "Error3", MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                Case Else
                    bmp3.Save(openfilename, System.Drawing.Imaging.ImageFormat.Png)
            End Select
            ' The folder and project settings are updated only after a successful write; every
            ' failure path skips these lines.
            initdirimage = Path.GetDirectoryName(openfilename)
            frmMain.writexmlfile(lastproject)

        Catch ex As Exception
            MessageBox.Show("Error saving file. The file may be in use.  Try again and save under a different file name. " & vbCrLf & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
        End Try
        ' Reached after a save or after the outer Catch; the print/save copy and its Graphics are
        ' released here.
        If bmp3 IsNot Nothing Then
            bmp3.Dispose()
            bmp3 = Nothing
        End If
        If gt IsNot Nothing Then
            gt.Dispose()
            gt = Nothing
        End If

    End Sub

    Private Sub ButtonMenuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuHelp.Click
        helpoption()
    End Sub

    ''' <summary>
    ''' Opens the user guide PDF from the program folder through the shell, so whatever viewer is
    ''' associated with .pdf files shows it; a missing file or viewer lands in the Catch.
    ''' </summary>
    Public Sub helpoption()
        Try
            Dim oprocess As New Process()
            oprocess.StartInfo.FileName = Application.StartupPath & "\Mapdraw_user_guide.pdf"
            oprocess.Start()
        Catch ex As Exception
            MessageBox.Show("Cannot find the Mapdraw_user_guide.pdf, or a PDF viewer is not available.  Please open the user guide from the C:\Program Files\Northwind Software\AppendTIFF folder " & vbCrLf & vbCrLf & ex.Message, "Help", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub ListBoxCourseLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCourseLabels.Click

    End Sub

    ''' <summary>
    ''' Draws every non-hidden section label onto bmp, rotated to lie along its path and offset to
    ''' one side. A label too wide for its path is wrapped to two lines once or dropped, and a
    ''' dropped label is flagged with "*" in the list box.
    ''' </summary>
    Public Sub drawsections_auto(ByVal meth As String)
        'draw the section labels across the rings automatically

        Dim ascent As Single, gr As Graphics = Graphics.FromImage(bmp), sizeg As SizeF, fi2 As Font, fi3 As Font, fsize As Single, sf2 As StringFormat
        Dim stra As String, i As Integer, forecolor As Color, distoff As Single, angle As Single, anglestep As Single, rotangle As Single, cb As System.IntPtr
        Dim rubdis As Single, rubang As Single, lenx, y1 As Integer
        Dim sineval, hyplen As Single
        Try
            ' Labels use three quarters of the default size, e.g. 12 becomes 9; a section with
            ' paths_font set uses size 7 instead.
            fsize = ModuleMain.DefaultFontsize / 4 * 3    '3 / 4 * DefaultFontsize
            fi2 = New System.Drawing.Font(ModuleMain.DefaultFontname, fsize, ModuleMain.DefaultFontstyle)

            sf2 = New StringFormat
            sf2.Alignment = StringAlignment.Center

            ' angle sums the steps between consecutive temp(i, 1) values, taking a step only when
            ' its size is below 180. It is used below only by its sign, and by whether it lies
            ' beyond -360, to choose which side a label goes on.
            For i = 1 To toprecord
                anglestep = angle + temp(i, 1) - temp(i - 1, 1)
                If Math.Abs(anglestep) < 180.0! Then angle = angle + anglestep    'this is to make sure the label angles do not jump by >180
            Next i

            fi3 = Nothing
            For i = 0 To toprecord
                Try
                    ' paths_blank hides a label completely; paths_color of Color.Empty means the
                    ' default black.
                    If Not paths_blank(i) Then
                        fi3 = fi2
                        If paths_font(i) = True Then
                            fsize = 7
                            fi3 = New Font(fi3.Name, fsize, fi3.Style)
                        End If
                        forecolor = Color.Black
                        If Not paths_color(i) = Color.Empty Then
                            forecolor = paths_color(i)
                        End If

                        'String
                        If paths_text(i) = "" Then
                            stra = ModuleMain.arr_sections(i, 1)
                        Else
                            stra = paths_text(i)
                        End If

                        If stra <> "" Then
                            ' The Labels mode: 1 keeps the text, 2 shows only the section number,
                            ' and any other value gives "number. text", e.g. "3. Bridge".
                            If Labels = 1 Then  'labels and numbers
                            ElseIf Labels = 2 Then  'numbers_only
                                stra = arr_sections(i, 0)
                            Else
                                stra = arr_sections(i, 0) & ". " & stra
                            End If
                        End If

                        'draw the course label
                        If stra <> "" Then
                            stra = stra.Trim
                            ' A temp(i, 10) of "Blank" clears the label even when it has text.
                            If temp(i, 10) = "Blank" Then stra = ""

                            stra = stra.Trim
                            ' Any text shorter than 5 characters containing "P", "G" or "N" is
                            ' dropped. The test comes after numbering, so "3. P" (length 4) is
                            ' dropped.
                            If stra.Length < 5 And Not stra = "" Then
                                If stra.IndexOf("P") > -1 Or stra.IndexOf("G") > -1 Or stra.IndexOf("N") > -1 Then
                                    stra = ""
                                End If
                            End If

                            'outer dia
                            If (curves(i, 1) = 1 And angle >= 0.0!) Or (curves(i, 1) = 2 And angle < 0.0!) Then
                                rubdis = (temp(i, 7) * scaleratio)
                                rubang = (curves(i, 0) * scaleratio) / 2
                                distoff = rubdis - Math.Sqrt((rubdis * rubdis) - (rubang * rubang))

                                'inner dia
                                If temp(i, 6) > (0) Then
                                    rubang = (temp(i, 6) * scaleratio) / 2
                                    distoff = rubdis - Math.Sqrt((rubdis * rubdis) - (rubang * rubang))
                                End If
                            Else
                                distoff = 0
                            End If

                            If Not stra = "" Then
                                ' lenx and y1 are the scaled run and rise between points 1 and 2
                                ' of the path; both are Integer, so fractions are cut off.
                                lenx = ((points(i, 1).X - points(i, 2).X) * scaleratio)
                                y1 = ((points(i, 1).Y - points(i, 2).Y) * scaleratio)

                                sizeg = gr.MeasureString(stra, fi3)
                                ' The label must fit within 1.1 times the longer of |lenx| and
                                ' |y1|; e.g. lenx=100, y1=20 allows 110 units of width.
                                If sizeg.Width > (Math.Max(Math.Abs(lenx) * 1.1, Math.Abs(y1) * 1.1)) Then
                                    If Not IsNumeric(stra) Then
                                        Dim ind As Integer, ind1 As Integer, temps1 As String
                                        ' Breaks at the first space found from position 5 onward
                                        ' (or from the end of a shorter string), so short leading
                                        ' words stay on the first line.
                                        ind = stra.IndexOf(" ", Math.Min(5, stra.Length))
                                        If ind > 0 Then
                                            stra = stra.Substring(0, ind) & vbCrLf & stra.Substring(ind + 1)
                                            sizeg = gr.MeasureString(stra, fi3)
                                            If sizeg.Width > (Math.Max(Math.Abs(lenx) * 1.1, Math.Abs(y1) * 1.1)) Then
                                                ' The list box entry for a section is found at its
                                                ' section number minus 1; the "*" prefix is added
                                                ' only once.
                                                ind1 = (arr_sections(i, 0) - 1)
                                                temps1 = frmImage.ListBoxCourseLabels.Items(ind1)
                                                If Not temps1.StartsWith("*") Then
                                                    frmImage.ListBoxCourseLabels.Items(ind1) = "*" & temps1.Trim
                                                End If
                                                stra = ""
                                            End If
                                        Else
                                            stra = ""
                                        End If
                                    Else
                                        stra = ""  'remove numeric strings
                                    End If
                                End If
                                If Not stra = "" Then
                                    Try
                                        ' The text angle is asin of rise over length, in degrees,
                                        ' mirrored when lenx is negative. Example: lenx=-30, y1=40
                                        ' gives length 50, asin(0.8) of about 53.13, and so
                                        ' 306.87.
                                        hyplen = Math.Sqrt(lenx * lenx + y1 * y1)
                                        sineval = y1 / hyplen
                                        rotangle = Math.Asin(sineval)
                                        rotangle = rotangle * 180 / Math.PI
                                        If lenx < 0 Then rotangle = 360 - rotangle

                                        ' Moves the origin to the label anchor points(i, 0) in
                                        ' scaled map coordinates and turns the axes; sf2 centres
                                        ' the text on x=0.
                                        gr.TranslateTransform(points(i, 0).X * scaleratio + translateoffsetx, points(i, 0).Y * scaleratio + translateoffsety)

                                        gr.RotateTransform(rotangle)
                                        ascent = sizeg.Height
                                        ' The label goes either above the path (y = -ascent -
                                        ' distoff) or below it (y = 5 + distoff). Flipping lenx's
                                        ' sign or angle's case swaps the side; setting the
                                        ' inside/outside checkbox or paths_opposite (either or
                                        ' both) swaps the whole table.
                                        If Not frmMain.CheckBoxLabelsInsideOutside.Checked And Not paths_opposite(i) Then
                                            If angle > 0 Or angle < -360 Then
                                                If lenx < 0 Then
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, -ascent - distoff, sf2)
                                                Else
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, 5 + distoff, sf2)
                                                End If
                                            Else
                                                If lenx < 0 Then
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, 5 + distoff, sf2)
                                                Else
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, -ascent - distoff, sf2)
                                                End If
                                            End If
                                        Else
                                            If angle > 0 Or angle < -360 Then
                                                If lenx < 0 Then
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, 5 + distoff, sf2)
                                                Else
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, -ascent - distoff, sf2)
                                                End If
                                            Else
                                                If lenx < 0 Then
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, -ascent - distoff, sf2)
                                                Else
                                                    gr.DrawString(stra, fi3, New SolidBrush(forecolor), 0, 5 + distoff, sf2)
                                                End If
                                            End If
                                        End If
                                        ' The transform is reset so the next label's translation
                                        ' starts from the bitmap origin instead of piling on this
                                        ' one.
                                        gr.ResetTransform()

                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        End If

                    End If
                Catch ex As Exception
                    ' On an error for a label, the thumbnail is still refreshed with what has been
                    ' drawn so far, then drawing stops for the rest.
                    MessageBox.Show(ex.Message, "Error57", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    PictureBox1.Image = bmp.GetThumbnailImage(w, h, Nothing, cb)
                    PictureBox1.Refresh()
                    fi3.Dispose()
                    gr.Dispose()

                    Exit Sub
                End Try
            Next i
            ' The PictureBox shows a w by h thumbnail of bmp rather than bmp itself, so it is
            ' rebuilt after drawing.
            PictureBox1.Image = bmp.GetThumbnailImage(w, h, Nothing, cb)
            PictureBox1.Refresh()
            fi3.Dispose()
            gr.Dispose()

        Catch ex As Exception
            gr.Dispose()

        End Try

    End Sub
    ''' <summary>
    ''' Writes the list box entries to a text file, one per line, leaving out blank entries and the
    ''' "#" and "*" markers.
    ''' </summary>
    Public Sub savereferencelist() Handles SaveCourseLabelListToolStripMenuItem.Click
        ' SaveFileDialog1 is shared with savefile, which sets OverwritePrompt and CheckFileExists
        ' to False; the overwrite prompt is turned on again here.
        SaveFileDialog1.OverwritePrompt = True
        SaveFileDialog1.Filter = "Text File (*.txt)|*.txt|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.AddExtension = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                Dim diskFile As FileStream, diskWriter As StreamWriter, dataFile As String, s As String
                Dim j As Integer, jlast As Integer

                dataFile = ""
                s = ""
                jlast = -1
                For j = 0 To ListBoxCourseLabels.Items.Count - 1
                    s = ListBoxCourseLabels.Items(j).trim
                    If Not s = "" Then
                        ' The markers are stripped in this order: "#*Ford" becomes "Ford", but
                        ' "*#Ford" keeps its "#".
                        If s.StartsWith("#") Then s = s.Substring(1)
                        If s.StartsWith("*") Then s = s.Substring(1)
                        dataFile = dataFile & s & vbCrLf
                    End If
                Next j

                ' FileMode.Create replaces any existing file; the whole text is built in memory
                ' first and written in one call.
                diskFile = New FileStream(SaveFileDialog1.FileName, FileMode.Create)
                diskWriter = New StreamWriter(diskFile)
                diskWriter.Write(dataFile)
                diskWriter.Close()
                diskFile.Close()

            Catch ex As Exception
                MessageBox.Show("Error encountered saving file.  File was not saved  " & vbCrLf & ex.Message, "Error1", MessageBoxButtons.OK, _
                MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Public Sub changescale()
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error9", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same as helpoption but opens the guide under a different file name.
    ''' </summary>
    Private Sub Help2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim oprocess As New Process()
            oprocess.StartInfo.FileName = Application.StartupPath & "\user_guide_mapdraw.pdf"
            oprocess.Start()
        Catch ex As Exception
            MessageBox.Show("Cannot find the user_guide_mapdraw.pdf, or a PDF viewer is not available.  Please open the user guide from the C:\Program Files\Northwind Software\AppendTIFF folder " & vbCrLf & vbCrLf & ex.Message, "Help", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the usage notes for the map window in a single message box.
    ''' </summary>
    Private Sub LinkLabelHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHelp.LinkClicked
        Dim temps As String
        temps = "Before you make any markup changes, finalize the scale and style of the map."
        temps = temps & vbCrLf & vbCrLf & "For map re-scaling, map styles, etc., press the 'Return to data entry window', select the options, and run 'Finalize' again."
        temps = temps & vbCrLf & vbCrLf & "Course labels can be changed. Select one or more course labels, then click on the 'Edit course labels' button.  "
        temps = temps & vbCrLf & vbCrLf & "To select several course labels, press the CTRL key while selecting the course labels."
        temps = temps & vbCrLf & vbCrLf & "Alternatively, to activate edit window, press and hold down label for 1 second."
        temps = temps & vbCrLf & vbCrLf & "Changed and hidden labels are marked with a prefix symbol."
        temps = temps & vbCrLf & vbCrLf & "Click on the 'Draw' button for markup and drawing functions."

        MessageBox.Show(temps, "Help", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub PanelMap_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelMap.Paint

    End Sub

    Private Sub ButtonEditLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditLabels.Click
        editlabels()
    End Sub

    ''' <summary>
    ''' Opens the label editor for the selection; it runs from the button and from TimerLabelHold
    ''' after a one second hold. With one label selected the editor is filled from that entry; with
    ''' several, only the shared settings are offered.
    ''' </summary>
    Public Sub editlabels() Handles TimerLabelHold.Tick
        Dim selstart As Integer, ind1 As Integer, s1 As String
        Dim colornow As Color
        Try
            ' The timer is stopped first so a hold opens the editor once, not once per tick.
            TimerLabelHold.Stop()
            If ListBoxCourseLabels.SelectedItems.Count = 1 Then
                frmsections = New FormSections
                ' The list position is used directly as the index into the paths_* arrays.
                ind1 = frmImage.ListBoxCourseLabels.SelectedIndex
                s1 = frmImage.ListBoxCourseLabels.Text
                selstart = s1.IndexOf(".")
                ' The entry reads "number. text"; taking everything two characters past the first
                ' "." gives the text alone, e.g. "3. Bridge" gives "Bridge".
                frmsections.TextBoxLabelText.Text = s1.Substring(selstart + 2)
                frmsections.TextBoxLabelText.Font = Control.DefaultFont
                If paths_color(ind1) = Color.Empty Then
                    frmsections.ColorDialog1.Color = Color.Black
                    frmsections.TextBoxLabelText.ForeColor = Color.Black
                Else
                    frmsections.ColorDialog1.Color = paths_color(ind1)
                    frmsections.TextBoxLabelText.ForeColor = paths_color(ind1)
                End If

                If paths_blank(ind1) = True Then
                    frmsections.CheckBoxHideLabel.Checked = True
                Else
                    frmsections.CheckBoxHideLabel.Checked = False
                End If

                frmsections.CheckBoxInOutReversed.Checked = paths_opposite(ind1)
                frmsections.CheckBoxSmallFont.Checked = paths_font(ind1)

                ' The editor is placed just to the left of the list box, 10 units below its top.
                frmsections.Top = ListBoxCourseLabels.Top + 10
                frmsections.Left = ListBoxCourseLabels.Left - frmsections.Width
                ' Paste is offered only when the clipboard holds text (ContainsText: Mono gives no data
                ' object for an empty clipboard).
                If Clipboard.ContainsText() Then
                    frmsections.ButtonPaste.Enabled = True
                Else
                    frmsections.ButtonPaste.Enabled = False
                End If

                frmsections.ShowDialog()

            ElseIf ListBoxCourseLabels.SelectedItems.Count > 1 Then
                ' For several labels, the text box, paste and colour controls are hidden or
                ' disabled, since one text or colour cannot be shown for all.
                frmsections = New FormSections
                frmsections.TextBoxLabelText.Visible = False
                frmsections.LabelLabelText.Visible = False
                frmsections.Top = ListBoxCourseLabels.Top + 10
                frmsections.Left = ListBoxCourseLabels.Left - frmsections.Width
                frmsections.ButtonPaste.Visible = False
                frmsections.ButtonColor.Enabled = False
                frmsections.ShowDialog()

            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both the File and Draw buttons; the sender picks which context menu
    ''' opens.
    ''' </summary>
    Private Sub ButtonMenuFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuFile.Click, ButtonMenuDraw.Click
        ' The File (or Draw) menu does not open while the confirmation window is visible; that
        ' window is brought forward instead.
        If frmConfirmation.Visible Then
            Beep()
            frmConfirmation.Focus()
        Else
            ' hoverborder is shared by all menu buttons, so it is cleared and each button
            ' repainted before the menu takes the mouse.
            hoverborder = False
            ButtonMenuDraw.Refresh()
            ButtonMenuHelp.Refresh()
            ButtonMenuSetup.Refresh()
            ButtonMenuFile.Refresh()
            Dim menu As ContextMenuStrip = If(sender Is ButtonMenuDraw, ContextMenuStripDraw, ContextMenuStripFile)
            ' The menu is placed in screen terms from the form's position: 8 units right of the
            ' button's left edge and 30 units below the menu panel.
            menu.Show(Me.Left + CType(sender, Button).Left + 8, _
                Me.Top + PanelMenu.Height + 30)
            PanelMenu.Focus()
        End If
    End Sub

    Private Sub ButtonMenuFile_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuFile.MouseEnter
        hoverborder = True
        ButtonMenuFile.Refresh()
    End Sub

    Private Sub ButtonMenuFile_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuFile.MouseLeave
        hoverborder = False
        ButtonMenuFile.Refresh()
    End Sub

    ''' <summary>
    ''' Draws a 1-pixel border inside the File button, with one colour while hoverborder is set and
    ''' another otherwise; a disabled button gets none.
    ''' </summary>
    Private Sub ButtonMenuFile_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuFile.Paint
        Dim newPen As Pen, newPen1 As Pen
        Try
            If ButtonMenuFile.Enabled Then
                If hoverborder Then
                    newPen = New Pen(Color.FromArgb(255, 15, 175, 250), 1)
                    e.Graphics.DrawRectangle(newPen, New Rectangle(0, 0, ButtonMenuFile.Width - 1, _
                    ButtonMenuFile.Height - 1))
                Else
                    newPen1 = New Pen(Color.FromArgb(255, 12, 95, 161), 1)
                    e.Graphics.DrawRectangle(newPen1, New Rectangle(0, 0, ButtonMenuFile.Width - 1, _
                    ButtonMenuFile.Height - 1))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ' The Draw, Help and Setup buttons show the hover border as ButtonMenuFile does.
    Private Sub MenuButton_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuDraw.MouseEnter, ButtonMenuHelp.MouseEnter, ButtonMenuSetup.MouseEnter
        hoverborder = True
        CType(sender, Button).Refresh()
    End Sub

    Private Sub MenuButton_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuDraw.MouseLeave, ButtonMenuHelp.MouseLeave, ButtonMenuSetup.MouseLeave
        hoverborder = False
        CType(sender, Button).Refresh()
    End Sub

    Private Sub MenuButton_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuDraw.Paint, ButtonMenuHelp.Paint, ButtonMenuSetup.Paint
        Dim b As Button = CType(sender, Button)
        Try
            If b.Enabled Then
                If hoverborder Then
                    e.Graphics.DrawRectangle(New Pen(Color.FromArgb(255, 15, 175, 250), 1), New Rectangle(0, 0, b.Width - 1, b.Height - 1))
                Else
                    e.Graphics.DrawRectangle(New Pen(Color.FromArgb(255, 12, 95, 161), 1), New Rectangle(0, 0, b.Width - 1, b.Height - 1))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the hover border before handing control to the setup screen on the main form.
    ''' </summary>
    Private Sub ButtonMenuSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuSetup.Click
        hoverborder = False
        ButtonMenuSetup.Refresh()
        frmMain.go2Setup()
    End Sub

    Private Sub ContextMenuStripDraw_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripDraw.Opening
        ' A cut leaves a white "redact" item with mArray(i, 17) set at its place; Undo cut(s) is
        ' offered only while one of them is in the store.
        Dim cutmade As Boolean = False
        ' Checks every stored markup item from 1 to mCount; one match enables the item.
        For i As Integer = 1 To mCount
            If mvalidate(i) And mOptions(i) = "redact" And mArray(i, 17) <> 0 Then cutmade = True
        Next
        UndoCutToolStripMenuItem.Enabled = cutmade
    End Sub

    Private Sub SaveDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDataToolStripMenuItem.Click
        ' Saving data is done by the main form's savefile, not this form's image save of the same
        ' name.
        frmMain.savefile()
    End Sub

    Public Sub returntodatawindow() Handles ButtonBack.Click, CloseToolStripMenuItem.Click
        ' The map window and its tool windows are only hidden, so the map and its markup stay.
        frmresize.Hide()
        frmConfirmation.Hide()
        frmAdj.Hide()
        frmRotation.Hide()
        frmtextinput.Hide()
        frmcurb.Hide()
        Me.Hide()
        frmMain.Show()
        frmMain.Activate()
    End Sub

    Private Sub ListBoxCourseLabels_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxCourseLabels.MouseDown
        ' A label held down for one second opens the editor (TimerLabelHold.Tick runs editlabels).
        TimerLabelHold.Stop()
        ' Stopping before starting restarts the full second on every press.
        TimerLabelHold.Interval = 1000
        TimerLabelHold.Start()
    End Sub

    Private Sub ListBoxCourseLabels_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxCourseLabels.MouseUp
        ' Let go before the second is up: a plain click, no editor.
        TimerLabelHold.Stop()
    End Sub

    Private Sub ListBoxCourseLabels_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCourseLabels.SelectedIndexChanged
        ' Copy is available only while at least one label is selected.
        ButtonCopy.Enabled = ListBoxCourseLabels.SelectedItems.Count > 0
    End Sub

    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click
        ' The label text of each selected entry (without its number), one a line, as editlabels
        ' shows it in the editor.
        Dim s As String, temps As String = ""
        Try
            For Each item As Object In ListBoxCourseLabels.SelectedItems
                s = item.ToString
                If temps <> "" Then temps = temps & vbCrLf
                ' Each entry is cut two characters past its first ".", so "2. Ford" and "5. Gate"
                ' give "Ford" and "Gate" on two lines.
                temps = temps & s.Substring(s.IndexOf(".") + 2)
            Next
            ' The clipboard is left untouched when nothing was collected.
            If temps <> "" Then Clipboard.SetText(temps)
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub PanelResize_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelResize.Paint
        ' A left-right arrow on the grip, as its SizeWE cursor promises.
        Dim p As New Pen(Color.Black, 1), y As Integer = PanelResize.Height \ 2, x2 As Integer = PanelResize.Width - 4
        ' Shaft runs from x=3 to Width-4 at mid-height, each head made of two 4-pixel strokes;
        ' e.g. a width of 20 gives a shaft from 3 to 16.
        e.Graphics.DrawRectangle(Pens.Gray, 0, 0, PanelResize.Width - 1, PanelResize.Height - 1)
        e.Graphics.DrawLine(p, 3, y, x2, y)
        e.Graphics.DrawLine(p, 3, y, 7, y - 4)
        e.Graphics.DrawLine(p, 3, y, 7, y + 4)
        e.Graphics.DrawLine(p, x2, y, x2 - 4, y - 4)
        e.Graphics.DrawLine(p, x2, y, x2 - 4, y + 4)
        ' The pen made here is disposed; Pens.Gray is a shared system pen and is not.
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the map panel filling the space left of the label list, and the list and map reaching
    ''' near the bottom. The fixed 40 and 44 margins allow for the window frame and spacing.
    ''' </summary>
    Private Sub FormImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelMap.Width = Me.Width - PanelMap.Left - ListBoxCourseLabels.Width - 40
        PanelMap.Height = Me.Height - PanelMap.Top - 44
        ListBoxCourseLabels.Height = Me.Height - ListBoxCourseLabels.Top - 40
        PanelMenu.Width = Me.Width
    End Sub

End Class
