Public Class FormSections

    Private Sub ButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBoxLabelText.ForeColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub ButtonPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPaste.Click
        Try
            TextBoxLabelText.Paste()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim ind As Integer, s As String
        ' The redraw may rewrite list entries (and with them the selection): keep the selection.
        Dim selected As New List(Of Integer)(frmImage.ListBoxCourseLabels.SelectedIndices.Cast(Of Integer)())
        Try
            ' The list index is the index into the paths_ arrays (see editlabels). With one entry
            ' selected the text and colour apply too; with several only the three boxes.
            For Each ind In selected
                If selected.Count = 1 Then
                    s = frmImage.ListBoxCourseLabels.Items(ind)
                    ' Text left as the list shows it keeps the course text (and its label style).
                    If TextBoxLabelText.Text.Trim = s.Substring(s.IndexOf(".") + 2).Trim Then
                        paths_text(ind) = ""
                    Else
                        paths_text(ind) = TextBoxLabelText.Text.Trim
                    End If
                    ' Black with no colour chosen before stays Color.Empty (drawn black).
                    If Not (paths_color(ind) = Color.Empty And ColorDialog1.Color = Color.Black) Then
                        paths_color(ind) = ColorDialog1.Color
                    End If
                End If
                paths_blank(ind) = CheckBoxHideLabel.Checked
                paths_opposite(ind) = CheckBoxInOutReversed.Checked
                paths_font(ind) = CheckBoxSmallFont.Checked
            Next

            ' The map is drawn again from the records of Finalize, with the edited labels;
            ' drawmap does not touch the paths_ arrays.
            frmMain.drawmap(toprecord, True, True, False)
            frmMain.drawcoursetable()
            If Labels < 3 Then
                frmImage.drawsections_auto("")
            End If

            ' Changed and hidden labels get the "#" prefix that savereferencelist strips; it
            ' goes in front of a "*" that drawsections_auto may have set.
            For Each ind In selected
                s = frmImage.ListBoxCourseLabels.Items(ind)
                If (paths_text(ind) <> "" Or paths_color(ind) <> Color.Empty Or paths_blank(ind) Or paths_opposite(ind) Or paths_font(ind)) _
                    And Not s.StartsWith("#") Then
                    frmImage.ListBoxCourseLabels.Items(ind) = "#" & s
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Course labels", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Close()
    End Sub

End Class
