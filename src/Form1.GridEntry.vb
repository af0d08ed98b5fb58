' Drives the grid of text boxes where line records are entered. f(column, row) holds the visible
' cells, arr(row, column) holds the stored records, and VScrollBar1.Value is the offset that turns
' a visible row r into a record index. Key, mouse and context-menu handlers limit each column to
' digits or a few direction, side, tag and style words, and move focus in the order that
' positioncursor sets for the current Azimuth mode. deleterow and ButtonAdd10Rows_Click change the
' record range through toprecord and the scroll bar's Maximum. drawmap_prepare checks the current
' row, turns every record from 0 to toprecord into one screen angle in temp, and only then calls
' drawmap.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the record under visible row r by shifting every later record up one place in arr,
    ''' for columns 0 through nr_columns; nothing happens unless r &gt;= 0, so the -2 start value is
    ''' excluded. Example: with r = 2, a scroll value of 5 and toprecord = 10, record 7 is
    ''' overwritten by record 8 and so on, and toprecord drops to 9. The inner loop reads
    ''' arr(VScrollBar1.Maximum, x), so arr needs at least Maximum + 1 rows.
    ''' </summary>
    Sub deleterow()
        If r >= 0 Then
            errortext = ""
            ErrorProvider1.SetError(TextBoxError, "")
            LabelError.Text = ""

            Try
                ' A toprecord of -1 means no records exist, and the next two checks leave alone a
                ' visible row that lies past the last record; any Exit Sub here also skips the
                ' doscroll call below.
                If toprecord = -1 Then
                    Exit Sub
                End If

                If toprecord < r Then Exit Sub

                If (r + VScrollBar1.Value) > toprecord Then Exit Sub

                Dim y As Integer
                For x As Integer = 0 To nr_columns
                    For y = (r + VScrollBar1.Value) To (VScrollBar1.Maximum - 1)
                        arr(y, x) = arr(y + 1, x)
                    Next
                Next

                ' Both counters fall by one so that the scroll range and the record count stay in
                ' step with the removed row, and mapchanged marks the data as modified.
                VScrollBar1.Maximum = VScrollBar1.Maximum - 1
                toprecord = toprecord - 1
                LabelRecordNr.Text = "Map data"
                mapchanged = True
            Catch
                MessageBox.Show("Button2_Click", "Error33", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Runs after a finished or failed shift, but not after the early exits above.
            doscroll()
        End If
    End Sub
    ''' <summary>
    ''' Chooses the next cell after Enter from the current column c and row r. In bearing mode
    ''' columns 0 to 4 step right, 6 and 7 step right, and 5 or 8 go to column 0 of the next row. In
    ''' azimuth mode column 3 skips to 5 because column 4 has no part in the azimuth angle, and the
    ''' wrap goes to column 1 because column 0 is unused.
    ''' </summary>
    Sub positioncursor()
        Try
            If Azimuth = False Then
                If c < 5 Then
                    f(c + 1, r).Focus()
                ElseIf c = 6 Then
                    f(7, r).Focus()
                ElseIf c = 7 Then
                    f(8, r).Focus()
                ElseIf r < nr_rows Then
                    f(0, r + 1).Focus()
                Else
                    TextBoxUtility.Focus()
                End If
            Else
                If c = 3 Then
                    f(5, r).Focus()
                ElseIf c < 4 Then
                    f(c + 1, r).Focus()
                ElseIf c = 6 Then
                    f(7, r).Focus()
                ElseIf c = 7 Then
                    f(8, r).Focus()
                ElseIf r < nr_rows Then
                    f(1, r + 1).Focus()
                Else
                    TextBoxUtility.Focus()
                End If
            End If
        Catch
            TextBoxUtility.Focus()
        End Try
    End Sub
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Application.DoEvents()
        Try
            ' r = -2 means no cell has been selected yet; it becomes row 0 and the first entry
            ' cell gets focus, column 0 in bearing mode and column 1 in azimuth mode.
            If r = -2 Then
                r = 0
                paintrectangle()
                If Azimuth = False Then
                    f(0, 0).Focus()
                Else
                    f(1, 0).Focus()
                End If
            End If
            ' A fresh load gets the same starting focus once, then newload is cleared so later
            ' activations keep the user's position.
            If newload = True Then
                If Azimuth = False Then
                    f(0, 0).Focus()
                Else
                    f(1, 0).Focus()
                End If
                newload = False
            End If

            ' The Tab is sent on every activation, so focus ends one control past where the steps
            ' above left it.
            SendKeys.Send("{tab}")
        Catch
            MessageBox.Show("Error Form1_Activate", "Error34", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Enter is left to the KeyPress handler. Right and Left focus the neighbouring column, and the
    ''' inner Try ignores the failure at the grid's edge columns. Down and Up become Tab and
    ''' Shift+Tab and are marked handled so the text box does not also act on the arrow.
    ''' </summary>
    Private Sub textboxdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyValue = Keys.Enter Then
            ElseIf e.KeyValue = Keys.Delete Then
                f(c, r).Text = ""
            ElseIf e.KeyValue = Keys.Right Then
                Try
                    f(c + 1, r).Focus()
                Catch
                End Try
            ElseIf e.KeyValue = Keys.Left Then
                Try
                    f(c - 1, r).Focus()
                Catch
                End Try
            ElseIf e.KeyValue = Keys.Down Then
                SendKeys.Send("{tab}")
                e.Handled = True
            ElseIf e.KeyValue = Keys.Up Then
                SendKeys.Send("+{tab}")
                e.Handled = True
            End If
        Catch
            MessageBox.Show("Error Keydown", "Error35", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TextBoxData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxData.KeyPress
        If e.KeyChar = ControlChars.Back Then
            'some debate over whether to allow backspace or not. Removing backspace creates
            'a much more structured entry style. That would keep the user focused.
            Exit Sub
        End If
        ' Enter is consumed and hands focus to positioncursor; the column checks below still run
        ' for the Enter character.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            positioncursor()
        End If

        Dim key As String = e.KeyChar
        ' The column comes from the sender's Tag, but the row written below is always the current
        ' row r.
        Dim column As Integer = CType(sender, TextBox).Tag

        ' Column 0 holds the first direction letter. A space or digit flips it between S and N,
        ' and any other content becomes S. S or N is stored upper-cased and focus moves to the
        ' degrees column, while E or W is stored and focus jumps to column 5, skipping the angle
        ' columns. Other keys except comma and period are discarded.
        If column = 0 Then
            If Asc(e.KeyChar) = 32 Or IsNumeric(key) = True Then
                If f(0, r).Text = "S" Then
                    f(0, r).Text = "N"
                Else
                    f(0, r).Text = "S"
                End If
            ElseIf key.ToUpper = "S" Or key.ToUpper = "N" Then
                Me.ActiveControl.Text = key.ToUpper
                f(1, r).Focus()
            ElseIf key.ToUpper = "E" Or key.ToUpper = "W" Then
                Me.ActiveControl.Text = key.ToUpper
                f(5, r).Focus()
            ElseIf IsNumeric(key) = False And key <> "," And key <> "." Then
                e.Handled = True
            End If
        ElseIf column = 4 Then
            If Asc(e.KeyChar) = 32 Or IsNumeric(key) = True Then
                If f(4, r).Text = "E" Then
                    f(4, r).Text = "W"
                Else
                    f(4, r).Text = "E"
                End If
            ElseIf key.ToUpper = "E" Or key.ToUpper = "W" Then
                Me.ActiveControl.Text = key.ToUpper
                f(5, r).Focus()
            ElseIf IsNumeric(key) = False And key <> "," And key <> "." Then
                e.Handled = True
            End If
        ElseIf column = 8 Then
            If Asc(e.KeyChar) = 32 Or IsNumeric(key) = True Then
                If f(8, r).Text = "L" Then
                    f(8, r).Text = "R"
                Else
                    f(8, r).Text = "L"
                End If
            ElseIf key.ToUpper = "L" Or key.ToUpper = "R" Then
                Me.ActiveControl.Text = key.ToUpper
            ElseIf IsNumeric(key) = False And key <> "," And key <> "." Then
                e.Handled = True
            End If
        ElseIf column = 9 Or column = 10 Then
            e.Handled = True
        Else
            ' The remaining columns accept only what IsNumeric accepts as a single character, plus
            ' comma and period, so letters are blocked.
            If IsNumeric(key) = False And key <> "," And key <> "." Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Grows the scroll range in steps of 10 until it is within nr_rows of maxrecords, then sets it
    ''' to maxrecords exactly. With maxrecords = 500 and nr_rows = 20, 470 becomes 480, 482 becomes
    ''' 500, and 500 shows the warning.
    ''' </summary>
    Private Sub ButtonAdd10Rows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd10Rows.Click
        ' currentrow is a visible row, so the scroll value is added to check the stored record it
        ' shows; on failure focus goes to column 5 of that row and errortext is shown.
        If validaterow(currentrow + VScrollBar1.Value, "") > 0 Then
            f(5, currentrow).Focus()
            MessageBox.Show("Please correct the data in the current row." & vbCrLf & errortext, "Insert Row", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            If VScrollBar1.Maximum < (maxrecords - nr_rows) Then
                VScrollBar1.Maximum = VScrollBar1.Maximum + 10
            ElseIf VScrollBar1.Maximum >= maxrecords Then
                MessageBox.Show("Maximum reached.", "Maximum Reached", MessageBoxButtons.OK)
            Else
                VScrollBar1.Maximum = maxrecords
            End If
        Catch
            MessageBox.Show("Error Button3_Click", "Error36", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TextBoxData_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxData.Validating
    End Sub
    Private Sub TextBoxData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxData.MouseDown
        Dim menupoint As Point, column As Integer
        menupoint = CType(sender, TextBox).Location
        column = CType(sender, TextBox).Tag
        Try
            ' While errortext is non-empty the current row stays unchanged, so clicking elsewhere
            ' does not move r off a row still in error. The row number is taken from the box's
            ' Name and the column from its Tag.
            If errortext = "" Then
                currentrow = CType(sender, TextBox).Name
                r = currentrow
            End If
            ' Each menu opens 20 pixels below the cell's top-left corner within Panel1, and
            ' currentcell is set before it opens so the menu handlers below know which box to
            ' fill; columns 9 and 10 also shift the menu left by 72 and 24 pixels.
            Select Case column
                Case 0
                    menupoint.Y = menupoint.Y + 20
                    currentcell = f(CType(sender, TextBox).Tag, CType(sender, TextBox).Name)
                    ' In column 0 a left click shows the N/S menu in bearing mode but the row menu
                    ' in azimuth mode, where the column holds no direction letter; a right click
                    ' always shows the row menu.
                    If e.Button = Windows.Forms.MouseButtons.Left Then
                        If Azimuth = True Then
                            Me.ContextMenuRows.Show(Me.Panel1, menupoint)
                        Else
                            Me.ContextMenuNS.Show(Me.Panel1, menupoint)
                        End If
                    ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                        Me.ContextMenuRows.Show(Me.Panel1, menupoint)
                    End If
                Case 4
                    menupoint.Y = menupoint.Y + 20
                    currentcell = f(CType(sender, TextBox).Tag, CType(sender, TextBox).Name)
                    Me.ContextMenuWE.Show(Me.Panel1, menupoint)
                Case 8
                    menupoint.Y = menupoint.Y + 20
                    currentcell = f(CType(sender, TextBox).Tag, CType(sender, TextBox).Name)
                    Me.ContextMenuLR.Show(Me.Panel1, menupoint)
                Case 9
                    menupoint.Y = menupoint.Y + 20
                    menupoint.X = menupoint.X - 72
                    currentcell = f(CType(sender, TextBox).Tag, CType(sender, TextBox).Name)
                    Me.ContextMenuTag.Show(Me.Panel1, menupoint)
                Case 10
                    menupoint.Y = menupoint.Y + 20
                    menupoint.X = menupoint.X - 24
                    currentcell = f(CType(sender, TextBox).Tag, CType(sender, TextBox).Name)
                    Me.ContextMenuColor.Show(Me.Panel1, menupoint)
            End Select
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' N and S start a quadrant bearing, so focus moves to the degrees column 1, as typing them
    ''' does in TextBoxData_KeyPress.
    ''' </summary>
    Private Sub MenuItemNS_N_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNS_N.Click
        currentcell.Text = "N"
        f(1, r).Focus()
    End Sub
    Private Sub MenuItemNS_S_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNS_S.Click
        currentcell.Text = "S"
        f(1, r).Focus()
    End Sub
    ''' <summary>
    ''' As when typing E or W in column 0, focus skips the angle columns to column 5.
    ''' </summary>
    Private Sub MenuItemNS_E_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNS_E.Click
        currentcell.Text = "E"
        f(5, r).Focus()
    End Sub
    Private Sub MenuItemNS_W_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNS_W.Click
        currentcell.Text = "W"
        f(5, r).Focus()
    End Sub
    ''' <summary>
    ''' drawmap_prepare reads "+" and "-" as an angle relative to the previous row's result; focus
    ''' is not moved.
    ''' </summary>
    Private Sub MenuItemNS_Plus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNS_Plus.Click
        currentcell.Text = "+"
    End Sub
    Private Sub MenuItemNS_Minus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNS_Minus.Click
        currentcell.Text = "-"
    End Sub
    Private Sub MenuItemNS_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNS_Cancel.Click
        currentcell.Text = ""
    End Sub
    ''' <summary>
    ''' Column 4's E and W also move on to column 5.
    ''' </summary>
    Private Sub MenuItemWE_E_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemWE_E.Click
        currentcell.Text = "E"
        f(5, r).Focus()
    End Sub
    Private Sub MenuItemWE_W_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemWE_W.Click
        currentcell.Text = "W"
        f(5, r).Focus()
    End Sub
    Private Sub MenuItemWE_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemWE_Cancel.Click
        currentcell.Text = ""
    End Sub
    Private Sub MenuItemLR_L_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemLR_L.Click
        currentcell.Text = "L"
    End Sub
    Private Sub MenuItemLR_R_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemLR_R.Click
        currentcell.Text = "R"
    End Sub
    Private Sub MenuItemLR_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemLR_Cancel.Click
        currentcell.Text = ""
    End Sub
    ''' <summary>
    ''' The tag column receives B or C; drawmap_prepare forces the style to Blank for any tag
    ''' starting with N.
    ''' </summary>
    Private Sub MenuItemTag_POB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTag_POB.Click
        currentcell.Text = "B"
    End Sub
    Private Sub MenuItemTag_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTag_Close.Click
        currentcell.Text = "C"
    End Sub
    Private Sub MenuItemTag_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTag_Cancel.Click
        currentcell.Text = ""
    End Sub
    ''' <summary>
    ''' After clearall, the two realize buttons, the backup entry and the save entry are disabled
    ''' and samplemap is reset.
    ''' </summary>
    Private Sub ButtonClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClearAll.Click, ClearAllToolStripMenuItem.Click
        clearall()
        ButtonRealize.Enabled = False
        ButtonRealize2.Enabled = False
        ToolStripMenuCreatebackup.Enabled = False
        SaveMapData.Enabled = False
        samplemap = False

    End Sub
    ''' <summary>
    ''' The style column stores these words as text (Red, Blue, Green, Dot, Dash or Blank), which
    ''' drawmap_prepare copies unchanged into temp column 10.
    ''' </summary>
    Private Sub MenuItemClrRed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClrRed.Click
        currentcell.Text = "Red"
    End Sub
    Private Sub MenuItemClrBlue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClrBlue.Click
        currentcell.Text = "Blue"
    End Sub
    Private Sub MenuItemClrGreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClrGreen.Click
        currentcell.Text = "Green"
    End Sub
    Private Sub MenuItemClrDotted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClrDotted.Click
        currentcell.Text = "Dot"
    End Sub
    Private Sub MenuItemClrDashed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClrDashed.Click
        currentcell.Text = "Dash"
    End Sub
    Private Sub MenuItemClrInvisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClrInvisible.Click
        currentcell.Text = "Blank"
    End Sub
    Private Sub MenuItemClrCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemClrCancel.Click
        currentcell.Text = ""
    End Sub
    ''' <summary>
    ''' Turns each record into one screen angle in temp(x, 1) and copies its other fields, then
    ''' calls drawmap. It returns False, without drawing, on the first bad row or exception. In the
    ''' angle convention north is 270, east 0 or 360, south 90 and west 180, so angles grow
    ''' clockwise from east.
    ''' </summary>
    Public Function drawmap_prepare(ByVal final As Boolean, ByVal calc As Boolean, ByVal balance As Boolean) As Boolean
        Dim azimuth1, additional As Single, directionchange As String
        Dim x As Integer
        Try
            tilt = Val(TextBoxRotation.Text)
            ' A negative rotation is brought into range, so -15 becomes 345; it is added only to
            ' quadrant bearings and single-letter directions in bearing mode.
            If tilt <> 0 Then
                If tilt < 0 Then tilt = 360 + tilt
            End If
            TextBoxInfo.Text = ""
            ' DoEvents lets the cleared info box repaint before the conversion runs.
            Application.DoEvents()

            If validaterow(currentrow + VScrollBar1.Value, "") > 0 Then
                f(5, currentrow).Focus()
                MessageBox.Show("Please correct the data in the current row." & vbCrLf & errortext, "Draw Map", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                drawmap_prepare = False
                Exit Function
            End If

            ' The working arrays are emptied so values from rows past toprecord in an earlier run
            ' do not remain; pens_color and dashstyle are cleared only in their first 999
            ' elements.
            Array.Clear(temp, 0, temp.Length)
            Array.Clear(points, 0, points.Length)
            Array.Clear(arr_sections, 0, arr_sections.Length)
            Array.Clear(curves, 0, curves.Length)
            Array.Clear(pens_color, 0, 999)
            Array.Clear(dashstyle, 0, 999)

            For x = 0 To toprecord

                Try
                    'Do this first before x calculations
                    temp(x, 5) = Val(arr(x, 5))
                    temp(x, 6) = Val(arr(x, 6))
                    temp(x, 7) = Val(arr(x, 7))

                    ' Val turns columns 5 to 7 into numbers, with an empty cell giving 0, while
                    ' the direction, side, tag and style columns are copied as text.
                    temp(x, 0) = arr(x, 0)
                    temp(x, 4) = arr(x, 4)
                    temp(x, 8) = arr(x, 8)

                    temp(x, 9) = arr(x, 9)
                    temp(x, 10) = arr(x, 10)
                    ' A tag starting with N overrides the row's style with Blank.
                    If temp(x, 9) <> "" Then
                        If temp(x, 9).StartsWith("N") Then
                            temp(x, 10) = "Blank"
                        End If
                    End If
                    If Azimuth = False Then
                        If arr(x, 1) <> "" Or arr(x, 2) <> "" Or arr(x, 3) <> "" Then 'changes azimuth record 2 and above to cumulative bearing and N,S, E or W to degree
                            ' Degrees, minutes and seconds combine into decimal degrees, so 45, 30
                            ' and 0 give 45.5; a quadrant bearing above 90 is rejected.
                            azimuth1 = Val(arr(x, 1)) + Val(arr(x, 2)) / 60 + Val(arr(x, 3)) / 3600
                            If azimuth1 > 90 Then
                                MessageBox.Show("Incorrect angle in line " & CStr(x + 1) & ".  Value cannot exceed 90.  You may need to choose Azimuth method.", "Error37", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                drawmap_prepare = False
                                Exit Function
                            End If

                            ' Each quadrant is measured from the north or south axis: N 45.5 E
                            ' with no tilt gives 270 + 45.5 = 315.5, and S 45.5 W gives 135.5. For
                            ' + and -, additional holds the previous row's final angle, so + 10
                            ' after 315.5 gives 325.5, and the tilt already in that angle is not
                            ' added again. Any other pair leaves the decimal value unchanged.
                            directionchange = temp(x, 0) & temp(x, 4)
                            If directionchange = "NE" Then
                                azimuth1 = 270 + azimuth1 + tilt
                            ElseIf directionchange = "NW" Then
                                azimuth1 = 270 - azimuth1 + tilt
                            ElseIf directionchange = "SE" Then
                                azimuth1 = 90 - azimuth1 + tilt
                            ElseIf directionchange = "SW" Then
                                azimuth1 = azimuth1 + 90 + tilt
                            ElseIf directionchange = "+" Then
                                azimuth1 = azimuth1 + additional
                            ElseIf directionchange = "-" Then
                                azimuth1 = additional - azimuth1
                            End If
                            ' A single wrap brings the result back toward 0 to 360; for example,
                            ' 315.5 with a tilt of 60 gives 375.5, which becomes 15.5.
                            If azimuth1 < 0 Then azimuth1 = azimuth1 + 360
                            If azimuth1 > 360 Then azimuth1 = azimuth1 - 360
                            temp(x, 1) = azimuth1
                        Else 'azimuth record greater than 1.
                            ' With no angle entered, a single letter gives a due direction plus
                            ' tilt: N 270, S 90, W 180, E 360. A + or - repeats the previous row's
                            ' angle, and anything else gives 0.
                            azimuth1 = 0
                            directionchange = temp(x, 0) & temp(x, 4)
                            If directionchange = "N" Then
                                azimuth1 = azimuth1 + 270 + tilt
                            ElseIf directionchange = "S" Then
                                azimuth1 = azimuth1 + 90 + tilt
                            ElseIf directionchange = "W" Then
                                azimuth1 = azimuth1 + 180 + tilt
                            ElseIf directionchange = "E" Then
                                azimuth1 = azimuth1 + 360 + tilt
                            ElseIf directionchange = "+" Then
                                azimuth1 = azimuth1 + additional
                            ElseIf directionchange = "-" Then
                                azimuth1 = additional - azimuth1
                            Else
                                azimuth1 = azimuth1 + 0
                            End If
                            If azimuth1 < 0 Then azimuth1 = azimuth1 + 360
                            If azimuth1 > 360 Then azimuth1 = azimuth1 - 360
                            temp(x, 1) = azimuth1
                        End If
                    Else
                        ' An azimuth counts clockwise from north, so 90 is subtracted to reach the
                        ' screen convention: 0 becomes 270 and 90 becomes 0. Tilt is not applied
                        ' in this mode.
                        azimuth1 = Val(arr(x, 1)) + Val(arr(x, 2)) / 60 + Val(arr(x, 3)) / 3600
                        If azimuth1 > 360 Then
                            MessageBox.Show("Incorrect angle in line " & CStr(x + 1) & ".  Value cannot exceed 360.", "Error38", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            drawmap_prepare = False
                            Exit Function
                        End If
                        azimuth1 = azimuth1 - 90
                        If azimuth1 < 0 Then azimuth1 = azimuth1 + 360
                        If azimuth1 > 360 Then azimuth1 = azimuth1 - 360
                        temp(x, 1) = azimuth1
                    End If

                    ' Rows with a value in column 7 are refused while the rotation box is nonzero.
                    If arr(x, 7) <> "" Then
                        'using Tilt/Rotation, curve=0 => Cannot rotate until radii are recalculated 
                        If Val(TextBoxRotation.Text) <> 0 Then
                            MessageBox.Show("The 'Tilt/Rotation' option is not available for curves.  Please set the entry in Tilt/Rotation field to zero (0).", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            drawmap_prepare = False
                            Exit Function
                        End If

                    End If
                    ' This becomes the base for the next row's + or - entry; the first row starts
                    ' from 0.
                    additional = azimuth1
                Catch ex As Exception
                    ' The record index is shown to the user counted from 1.
                    MessageBox.Show(ex.Message & vbCrLf & vbCrLf & "Line item " & CStr(x + 1), "Error40a", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    drawmap_prepare = False
                    Exit Function
                End Try

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error40", MessageBoxButtons.OK, MessageBoxIcon.Error)
            drawmap_prepare = False
            Exit Function
        End Try
        ' Reached only when every record has been converted; drawmap receives the last record
        ' index and the three flags unchanged.
        drawmap(toprecord, final, calc, balance)
        Return True
    End Function
End Class
