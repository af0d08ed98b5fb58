' Draws hover borders for the top menu buttons, opens their menus and dialogs, and handles the
' Calc, backup and Help menu items plus a few input controls. All menu buttons share one bdr1
' flag: MouseEnter and MouseLeave set or clear it and force a repaint, and each Paint handler
' reads it to choose the border colour. Menu actions mostly run drawmap_prepare first and then
' read shared results such as acreage_text, points, currentlocation and pointofbeginning. Backups
' rotate through two files: tempfile1 holds the newest and tempfile2 the one before it. The file
' also keeps the shared settings Labels, Coursetable and bmpsize in step with their controls.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Menu"
    Private Sub ButtonMenuCalc_MouseLeave(sender As System.Object, e As System.EventArgs) Handles ButtonMenuCalc.MouseLeave
        ' The flag is shared by every menu button, so clearing it here and repainting removes the
        ' hover border from this button at once.
        bdr1 = False
        ButtonMenuCalc.Refresh()
    End Sub

    ''' <summary>
    ''' Draws the 1-pixel border only while the button is enabled, using one colour when bdr1 is set
    ''' (hovered) and another otherwise. Any drawing exception is swallowed so a paint failure never
    ''' interrupts the UI.
    ''' </summary>
    Private Sub ButtonMenuCalc_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuCalc.Paint
        Try
            If (ButtonMenuCalc.Enabled = True) Then
                If (bdr1) Then
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 15, 175, 250), 1I)
                    ' Width - 1 and Height - 1 keep the border inside the client area, because
                    ' DrawRectangle draws one pixel past the given width and height.
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, ButtonMenuCalc.Width - 1, ButtonMenuCalc.Height - 1))
                Else
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 1I)
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, ButtonMenuCalc.Width - 1, ButtonMenuCalc.Height - 1))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ButtonMenuHelp_MouseEnter(sender As System.Object, e As System.EventArgs) Handles ButtonMenuHelp.MouseEnter
        ' Refresh repaints synchronously, so the Paint handler below sees the new flag value
        ' straight away.
        bdr1 = True
        ButtonMenuHelp.Refresh()
    End Sub
    Private Sub ButtonMenuHelp_MouseLeave(sender As System.Object, e As System.EventArgs) Handles ButtonMenuHelp.MouseLeave
        bdr1 = False
        ButtonMenuHelp.Refresh()
    End Sub
    ''' <summary>
    ''' Same border logic as the Calc button: the hover colour while bdr1 is True, the resting
    ''' colour otherwise, and nothing when disabled.
    ''' </summary>
    Private Sub ButtonMenuHelp_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuHelp.Paint
        Try
            If (ButtonMenuHelp.Enabled = True) Then
                If (bdr1) Then
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 15, 175, 250), 1I)
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, ButtonMenuHelp.Width - 1, ButtonMenuHelp.Height - 1))
                Else
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 1I)
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, ButtonMenuHelp.Width - 1, ButtonMenuHelp.Height - 1))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ButtonMenuSetup_MouseEnter(sender As System.Object, e As System.EventArgs) Handles ButtonMenuSetup.MouseEnter
        bdr1 = True
        ButtonMenuSetup.Refresh()
    End Sub
    Private Sub ButtonMenuSetup_MouseLeave(sender As System.Object, e As System.EventArgs) Handles ButtonMenuSetup.MouseLeave
        bdr1 = False
        ButtonMenuSetup.Refresh()
    End Sub

    ''' <summary>
    ''' Same border rule as the other menu buttons. The bare Catch swallows any drawing error.
    ''' </summary>
    Private Sub ButtonMenuSetup_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles ButtonMenuSetup.Paint
        Try
            If (ButtonMenuSetup.Enabled = True) Then
                If (bdr1) Then
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 15, 175, 250), 1I)
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, ButtonMenuSetup.Width - 1, ButtonMenuSetup.Height - 1))
                Else
                    Dim p As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 12, 95, 161), 1I)
                    e.Graphics.DrawRectangle(p, New Drawing.Rectangle(0, 0, ButtonMenuSetup.Width - 1, ButtonMenuSetup.Height - 1))
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Clears the shared hover flag and repaints every menu button so none keeps a hover border
    ''' while the context menu is open.
    ''' </summary>
    Private Sub ButtonMenuCalc_Click(sender As Object, e As System.EventArgs) Handles ButtonMenuCalc.Click
        bdr1 = False
        ButtonMenuFile.Refresh()
        ButtonMenuEdit.Refresh()
        ButtonMenuMap.Refresh()
        ButtonMenuHelp.Refresh()
        ButtonMenuSetup.Refresh()
        ButtonMenuCalc.Refresh()
        ' Show(Integer, Integer) takes screen coordinates, so the form's own position is added to
        ' the button's position. The fixed offsets place the menu just below the menu panel.
        ContextMenuCalc.Show(Me.Left + ButtonMenuCalc.Left + 8, Me.Top + PanelMenu.Height + 30)
        ' Focus returns to the panel so no button stays focused after the menu opens.
        PanelMenu.Focus()
    End Sub

    ''' <summary>
    ''' Clears the hover state on the other buttons before the modal setup dialog takes over input.
    ''' </summary>
    Private Sub ButtonMenuSetup_Click(sender As Object, e As System.EventArgs) Handles ButtonMenuSetup.Click
        bdr1 = False
        ButtonMenuFile.Refresh()
        ButtonMenuEdit.Refresh()
        ButtonMenuMap.Refresh()
        ButtonMenuCalc.Refresh()
        ButtonMenuHelp.Refresh()

        ' The dialog is placed under the Setup button the same way the Calc menu is. ShowDialog
        ' blocks until it closes, and a form shown modally is not disposed on close, hence the
        ' explicit Dispose.
        Dim fs As New FormSetup
        fs.Left = Me.Left + ButtonMenuSetup.Left + 8
        fs.Top = Me.Top + PanelMenu.Height + 30
        fs.ShowDialog()
        fs.Dispose()
        PanelMenu.Focus()

    End Sub

#End Region
    Private Sub Form1_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Keeps the menu strip panel as wide as the form whenever the form is resized.
        PanelMenu.Width = Me.Width
    End Sub

    ''' <summary>
    ''' Three menu items share this handler. acreage_text is read only after drawmap_prepare(False,
    ''' True, False) has run, and DoEvents lets pending UI messages be processed before the text is
    ''' used.
    ''' </summary>
    Private Sub CalculateAcresPerimeterGapToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CalculateAcresPerimeterGapToolStripMenuItem.Click, CalcAcresPerimeterGapToolStripMenuItem.Click, CalcToolStripMenuItem.Click
        drawmap_prepare(False, True, False)
        Application.DoEvents()
        TextBoxInfo.Text = acreage_text
        ' Focusing the box and then zeroing SelectionLength leaves the caret in place without
        ' highlighting the whole text.
        TextBoxInfo.Focus()
        TextBoxInfo.SelectionLength = 0
        Dim s As String
        s = acreage_text & vbCrLf & vbCrLf
        s = s & "This information is also shown in the Calculation Information field " & vbCrLf & "so that you can copy/paste the information, for example into the Description field."
        MessageBox.Show(s, "Calculation Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Runs a first pass to get the traversal's end point. For a single lot it spreads the gap
    ''' between that point and the start over the lines, redraws with all flags True, and opens the
    ''' image window. Any exception only beeps.
    ''' </summary>
    Private Sub CreateBalancedMapToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CreateBalancedMapToolStripMenuItem.Click
        Try
            drawmap_prepare(False, True, False)
            Application.DoEvents()
            If multi_lot = False Then

                ' Per-line correction share, for example end (10, 4), start (0, 0) and nr_lines 5
                ' give diff_xx 2 and diff_yy 0.8.
                diff_xx = (currentlocation.X - pointofbeginning.X) / nr_lines
                diff_yy = (currentlocation.Y - pointofbeginning.Y) / nr_lines

                drawmap_prepare(True, True, True)
                Application.DoEvents()

                frmImage = New FormImage
                frmImage.Show()
                ' Sections are drawn automatically only when the Labels style index is below 3;
                ' index 3 leaves the new image window without them.
                If Labels >= 3 Then
                Else
                    frmImage.drawsections_auto("")
                End If
            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub GlobalConversionVarasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GlobalConversionVarasToolStripMenuItem.Click
        convert("varas")
    End Sub

    Private Sub GlobalConversionChainsLinksToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GlobalConversionChainsLinksToolStripMenuItem.Click
        convert("chains")
    End Sub

    Private Sub GlobalConversionPerchesRodsPolesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GlobalConversionPerchesRodsPolesToolStripMenuItem.Click
        convert("perches")
    End Sub

    ''' <summary>
    ''' Checks every row from 0 to toprecord and collects one message per failing row. validaterow
    ''' returns non-zero on error and leaves its message in errortext.
    ''' </summary>
    Private Sub ValidateAllEntriesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ValidateAllEntriesToolStripMenuItem.Click
        Try
            Dim s As String = ""
            Dim f As Integer
            Dim validationresult As Integer
            For f = 0 To toprecord
                ' datavalidated is reset before each row so one row's result does not carry over
                ' to the next check.
                datavalidated = False
                validationresult = validaterow(f, "all")
                If validationresult <> 0 Then
                    s = s & "Error in Line " & f + 1 & vbCrLf & errortext & vbCrLf & vbCrLf
                End If
            Next f
            If s = "" Then
                MessageBox.Show("Validation completed.  No errors found.", _
                                "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                s = s & vbCrLf & vbCrLf & "Please correct entries, then run this test again."
                MessageBox.Show(s, _
                                "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FinalizeTheMapToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FinalizeTheMapToolStripMenuItem.Click
        realize()
    End Sub


    Private Sub LabelRecordNr_Click(sender As System.Object, e As System.EventArgs) Handles LabelRecordNr.Click

    End Sub

    Private Sub ToolStripMenuCreatebackup_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuCreatebackup.Click
        createbackup()
    End Sub
    ''' <summary>
    ''' Rotates backups so the previous newest file becomes the "before last" copy, then writes the
    ''' current data as the new newest file.
    ''' </summary>
    Public Sub createbackup()
        Try
            ' File.Copy without an overwrite argument throws if the target exists, so the old
            ' second-generation file must be deleted before the copy.
            If IO.File.Exists(tempfile2) = True Then
                IO.File.Delete(tempfile2)
            End If

            If IO.File.Exists(tempfile1) = True Then
                IO.File.Copy(tempfile1, tempfile2)
                Application.DoEvents()
                ' The newest file is removed only after it has been copied. If writexmlfile then
                ' fails, tempfile2 still holds the earlier data and the error message is shown.
                IO.File.Delete(tempfile1)
            End If

            Application.DoEvents()
            writexmlfile(tempfile1)

            MessageBox.Show("Backup created", _
                            "Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("Error saving backup file." & ex.Message, _
                                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the newest backup if it exists and beeps otherwise. tempfile2 is reached through the
    ''' "before last" menu item below.
    ''' </summary>
    Private Sub ToolStripMenuOpenBackup_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuOpenBackup.Click
        Try
            If IO.File.Exists(tempfile1) = True Then
                loadbackup(tempfile1)
            Else
                Beep()
            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub ToolStripMenuItemBeforeLastBackup_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemBeforeLastBackup.Click
        Try
            If IO.File.Exists(tempfile2) = True Then
                loadbackup(tempfile2)
            Else
                Beep()
            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the backup's last write time and asks for confirmation. On Yes it clears the current
    ''' data, reads the XML file and redraws.
    ''' </summary>
    Public Sub loadbackup(ByVal f As String)
        Dim s As String
        Try
            If IO.File.Exists(f) = False Then
                MessageBox.Show("There is no backup file.", "Load backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(f)

            ' LastWriteTime is a Date that is implicitly converted to a string here for the prompt
            ' text.
            s = fi.LastWriteTime()
            Dim k As String = ""
            ' toprecord is the index of the last record, so -1 means no rows are loaded. The
            ' stronger overwrite warning is shown only when data exists.
            If toprecord > -1 Then
                k = "Are you sure you want to overwrite any existing data with the last backup file? The backup file may be old and irrelevant.  The action cannot be undone." & vbCrLf & vbCrLf & "The date and time of the last backup file is " & s & "?"
            Else
                k = "The date and time of the last backup file is " & s & "." & vbCrLf & "OK to load the backup file?"
            End If
            If MessageBox.Show(k, "Load backup file", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Clearing before reading means the loaded file replaces the data rather than
                ' merging with it.
                clearall()
                Application.DoEvents()
                readxmlfile(f)
                ' The loaded data matches the file on disk, so the unsaved-changes flag is reset
                ' before redrawing.
                mapchanged = False
                drawmap_prepare(False, False, False)
            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub TextBoxData_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBoxData.MouseMove
    End Sub

    Private Sub BackupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        createbackup()
    End Sub



    Private Sub ToolStripSeparator16_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripSeparator16.Click

    End Sub

    Private Sub ContextMenuFile_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuFile.Opening

    End Sub

    ''' <summary>
    ''' The Edit menu button is disabled while the description box has focus and re-enabled when
    ''' focus leaves.
    ''' </summary>
    Private Sub TextBoxDescription_Enter(sender As System.Object, e As System.EventArgs) Handles TextBoxDescription.Enter
        ButtonMenuEdit.Enabled = False
    End Sub

    Private Sub TextBoxDescription_Leave(sender As System.Object, e As System.EventArgs) Handles TextBoxDescription.Leave
        ButtonMenuEdit.Enabled = True
    End Sub

    Private Sub TextBoxDescription_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxDescription.TextChanged
        ' Any edit to the description marks the map as changed.
        mapchanged = True
    End Sub

    Private Sub ToolStripMenuItemFAQ_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemFAQ.Click
        Try
            Dim proc As New Process
            proc.StartInfo.FileName = "http://vendor.example/faq/mapdraw.html"
            proc.Start()
            proc.Close()
            Me.Close()
        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub ToolStripMenuItemUpgrade_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemUpgrade.Click
        Try
            Dim proc As New Process
            proc.StartInfo.FileName = "http://vendor.example/updates/mapdraw.html"
            proc.Start()
            proc.Close()
            Me.Close()
        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub ToolStripMenuItemDaldanor_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemDaldanor.Click
        Try
            Dim proc As New Process
            proc.StartInfo.FileName = "http://www.vendor.example"
            proc.Start()
            proc.Close()
            Me.Close()
        Catch ex As Exception
            Beep()
        End Try

    End Sub

    ''' <summary>
    ''' Allows only Backspace, characters that IsNumeric accepts, and the sign characters "+" and
    ''' "-". Setting e.Handled discards any other keystroke before it reaches the box.
    ''' </summary>
    Private Sub TextBoxRotation_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxRotation.KeyPress
        Try
            If e.KeyChar = System.Convert.ToChar(Keys.Back) Then
                Exit Sub
            End If
            Dim t As String = e.KeyChar
            If IsNumeric(t) = True Then
                'OK
            ElseIf t = "-" Or t = "+" Then
                'OK
            Else
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonDemo_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDemo.Click
        register()
    End Sub

    Private Sub Panel2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub TextBoxRotation_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxRotation.TextChanged

    End Sub

    ''' <summary>
    ''' Labels takes the combo index 0 to 3 and selects the label style. The example text previews
    ''' that style, and index 3 shows no example.
    ''' </summary>
    Private Sub ComboBoxLabels_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxLabels.SelectedIndexChanged
        Labels = ComboBoxLabels.SelectedIndex
        Select Case Labels
            Case 0
                LabelExample.Text = "Example: 1. S 45° E 1000'"
            Case 1
                LabelExample.Text = "Example: S 45° E 1000'"
            Case 2
                LabelExample.Text = "Example: 1"
            Case 3
                LabelExample.Text = ""
        End Select
    End Sub

    Private Sub ComboBoxRef_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxRef.SelectedIndexChanged
        ' Coursetable simply mirrors the selected index of the reference combo.
        Coursetable = ComboBoxRef.SelectedIndex
    End Sub

    ''' <summary>
    ''' Asks for a 1-based row number, runs a calculation pass, and shows that row's start and end
    ''' points together with the distance and angle from CalcCoordinates.
    ''' </summary>
    Private Sub CalculateCoordinatesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CalculateCoordinatesToolStripMenuItem.Click
        Try
            Dim s1 As String
            s1 = "Enter the row number for which you like to obtain the coordinates."
            ' The default answer is the current row r converted to 1-based. Val returns 0 for an
            ' empty or non-numeric entry, including Cancel, so the next line exits quietly in that
            ' case.
            Dim row As Integer = Val(InputBox(s1, "Coordinates", r + 1, 100, 100))
            If row = 0 Then Exit Sub
            ' Row numbers run from 1 to toprecord + 1. With toprecord = 9, for example, row 11 is
            ' rejected.
            If row > toprecord + 1 Then
                MessageBox.Show("Incorrect row number.  Row number must be between 1 and " & toprecord + 1 & ".", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            drawmap_prepare(False, True, False)
            Application.DoEvents()
            Dim t(1) As String
            ' In points, the first index is the 0-based row, second index 1 is the start point and
            ' 2 is the end point. t(0) receives the distance text and t(1) the angle text.
            t = CalcCoordinates(points(row - 1, 1), points(row - 1, 2))
            s1 = "Coordinates for row: " & row & vbCrLf
            s1 = s1 & "Start-Location: " & points(row - 1, 1).X.ToString("0.00") & " x " & points(row - 1, 1).Y.ToString("0.00") & vbCrLf
            s1 = s1 & "End-Location: " & points(row - 1, 2).X.ToString("0.00") & " x " & points(row - 1, 2).Y.ToString("0.00") & vbCrLf
            s1 = s1 & "Distance: " & t(0) & vbTab
            s1 = s1 & "Angle: " & t(1)
            TextBoxInfo.Text = s1
            MessageBox.Show(s1, "Coordinates", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Coordinates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveFileDialog1_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub

    Private Sub ContextMenuCalc_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuCalc.Opening

    End Sub

    ''' <summary>
    ''' Sets the bitmap size for the large or normal page and keeps w and h at one third of it, for
    ''' example 3300 x 5100 gives 1100 x 1700, and 2550 x 3300 gives 850 x 1100.
    ''' </summary>
    Private Sub CheckBoxLargePage_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxLargePage.CheckedChanged
        If CheckBoxLargePage.Checked = True Then
            bmpsize.Width = 3300
            bmpsize.Height = 5100
        Else
            bmpsize.Width = 2550
            bmpsize.Height = 3300
        End If
        w = bmpsize.Width / 3
        h = bmpsize.Height / 3
    End Sub
End Class
