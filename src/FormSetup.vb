''' <summary>
''' Edits the program's shared drawing settings. On load it fills the option lists, reads the saved
''' settings from the XML file named by setup1 into shared variables, and pushes them into the
''' controls. OK copies the controls back into those variables, runs feetconversion, mirrors several
''' values onto frmMain's controls and rewrites the whole file; Cancel only closes. The element
''' names OK writes must match the column names read on load, because each value is looked up by
''' name.
''' </summary>
Public Class FormSetup

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including Cancel, so edits to these three settings reach the shared
    ''' variables even when the other edits are dropped; they reach the file only through OK.
    ''' </summary>
    Private Sub FormSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        disclaimertext = Me.TextBoxDisclaimer.Text
        disclaimer = Me.CheckBoxDisclaimer.Checked
        corners = Me.CheckBoxCorners.Checked
    End Sub

    Private Sub FormSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Item position is the stored index: metrics 0 is Feet through 4 for Rods/Perches, and the
        ' label and reference lists follow the same positional rule.
        Me.ComboBoxMetrics.Items.Add("Feet")
        Me.ComboBoxMetrics.Items.Add("Meters")
        Me.ComboBoxMetrics.Items.Add("Chains/Links")
        Me.ComboBoxMetrics.Items.Add("Varas")
        Me.ComboBoxMetrics.Items.Add("Rods/Perches")

        Me.ComboBoxLabels.Items.Add("Numbered course labels")
        Me.ComboBoxLabels.Items.Add("Text-only course cabels")
        Me.ComboBoxLabels.Items.Add("Numbers-only course labels")
        Me.ComboBoxLabels.Items.Add("None")
        ' Uses the in-memory Labels before the file is read; the index is set again further down
        ' from the loaded value.
        ComboBoxLabels.SelectedIndex = Labels

        Me.ComboBoxRef.Items.Add("Reference list: bottom")
        Me.ComboBoxRef.Items.Add("Reference list: vertical")
        Me.ComboBoxRef.Items.Add("Reference list: none")
        ComboBoxRef.SelectedIndex = 0

        Dim dataSet As DataSet, table As DataTable
        Dim Row(), r As DataRow
        Dim ex As Exception
        Try
            dataSet = New DataSet
            ' Any failure from here on, such as a missing file or a missing column, is swallowed
            ' by the empty Catch; settings assigned before the failure keep their new values and
            ' the rest keep what they held.
            dataSet.ReadXml(setup1)
            table = dataSet.Tables(0)
            ' Select("True") returns every row; each pass overwrites the same shared variables, so
            ' the last row wins.
            Row = table.Select("True")
            For Each r In Row
                ' Values come back as the text OK wrote, such as True or 2, and are converted
                ' implicitly to each variable's type.
                Azimuth = r("Azimuth")
                Coursetable = r("CourseTable")
                Labels = r("Labels")
                ShowAcres = r("ShowAcres")
                ShowScale = r("ShowScale")
                corners = r("Corners")
                ThickLines = r("ThickLines")
                RealTimeUpdates = r("RealTimeUpdates")
                DefaultFontname = r("FontName")
                DefaultFontsize = r("FontSize")
                calibration = r("Calibration")
                metrics = r("Metrics")
                disclaimer = r("Disclaimer")
                disclaimertext = r("DisclaimerText")
                promptScale = r("PromptScale")
            Next
            dataSet.Clear()

        Catch ex

        End Try

        ' A blank or all-space disclaimer falls back to a default sentence, both when nothing was
        ' loaded and when the saved text was blank.
        If disclaimertext.Trim = "" Then disclaimertext = "Errors and omissions excepted."


        CheckBoxPromptScale.Checked = promptScale
        CheckBoxThickLines.Checked = ThickLines
        CheckBoxAzimuth.Checked = Azimuth
        ' Coursetable must be 0 to 2 and metrics 0 to 4, or setting the index throws here, outside
        ' the Try.
        ComboBoxRef.SelectedIndex = Coursetable

        ComboBoxLabels.SelectedIndex = Labels
        CheckBoxShowAcres.Checked = ShowAcres
        CheckBoxShowScale.Checked = ShowScale
        CheckBoxCorners.Checked = corners
        TextBoxRealTimeUpdates.Text = RealTimeUpdates
        TextBoxFontname.Text = DefaultFontname
        TextBoxFontsize.Text = DefaultFontsize
        CheckBoxDisclaimer.Checked = disclaimer
        TextBoxCalibration.Text = calibration
        ComboBoxMetrics.SelectedIndex = metrics
        TextBoxFontname.Text = DefaultFontname
        TextBoxFontsize.Text = DefaultFontsize
        TextBoxDisclaimer.Text = disclaimertext
    End Sub


    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ' The controls become the source for every shared setting before anything is saved.
        promptScale = CheckBoxPromptScale.Checked
        Azimuth = CheckBoxAzimuth.Checked
        Coursetable = Me.ComboBoxRef.SelectedIndex
        Labels = Me.ComboBoxLabels.SelectedIndex
        ShowAcres = Me.CheckBoxShowAcres.Checked
        ShowScale = Me.CheckBoxShowScale.Checked
        corners = Me.CheckBoxCorners.Checked
        ThickLines = CheckBoxThickLines.Checked
        ' Val reads the leading number and ignores the rest, so "12px" gives 12 and empty text
        ' gives 0 rather than an error.
        RealTimeUpdates = Val(TextBoxRealTimeUpdates.Text)
        DefaultFontname = TextBoxFontname.Text
        DefaultFontsize = Val(TextBoxFontsize.Text)
        calibration = TextBoxCalibration.Text
        metrics = ComboBoxMetrics.SelectedIndex
        metrics_str = ComboBoxMetrics.SelectedItem
        disclaimer = CheckBoxDisclaimer.Checked
        disclaimertext = TextBoxDisclaimer.Text
        promptScale = CheckBoxPromptScale.Checked
        ' metrics and metrics_str are already updated at this point, so the newly chosen unit is
        ' in place when feetconversion runs.
        feetconversion()
        ' Copies the settings onto the main form's matching controls so that form shows them
        ' without reloading the file.
        frmMain.CheckBoxPromptScale.Checked = promptScale
        frmMain.CheckBoxAzimuth.Checked = Azimuth
        frmMain.ComboBoxRef.SelectedIndex = Coursetable
        frmMain.ComboBoxLabels.SelectedIndex = Labels
        frmMain.CheckBoxShowAcres.Checked = ShowAcres
        frmMain.CheckBoxShowScale.Checked = ShowScale
        frmMain.ComboBoxMetrics.SelectedIndex = metrics
        frmMain.CheckBoxThickLines.Checked = ThickLines


        ' Overwrites the file named by setup1 with a single Setup element. This is outside any
        ' Try, so a write failure raises out of the handler and the form stays open.
        Dim xw As New Xml.XmlTextWriter(setup1, System.Text.Encoding.UTF8)
        xw.WriteStartDocument()
        xw.WriteStartElement("Setup")
        ' WriteString takes a String, so Booleans and numbers are converted implicitly, e.g. True
        ' or 14. Element order is free because load reads by name.
        xw.WriteStartElement("PromptScale") : xw.WriteString(promptScale) : xw.WriteEndElement()
        xw.WriteStartElement("Azimuth") : xw.WriteString(Azimuth) : xw.WriteEndElement()
        xw.WriteStartElement("ShowAcres") : xw.WriteString(ShowAcres) : xw.WriteEndElement()
        xw.WriteStartElement("ShowScale") : xw.WriteString(ShowScale) : xw.WriteEndElement()
        xw.WriteStartElement("CourseTable") : xw.WriteString(Coursetable) : xw.WriteEndElement()
        xw.WriteStartElement("ThickLines") : xw.WriteString(ThickLines) : xw.WriteEndElement()
        xw.WriteStartElement("Disclaimer") : xw.WriteString(disclaimer) : xw.WriteEndElement()
        xw.WriteStartElement("DisclaimerText") : xw.WriteString(disclaimertext) : xw.WriteEndElement()
        xw.WriteStartElement("Corners") : xw.WriteString(corners) : xw.WriteEndElement()
        xw.WriteStartElement("Labels") : xw.WriteString(Labels) : xw.WriteEndElement()
        xw.WriteStartElement("RealTimeUpdates") : xw.WriteString(RealTimeUpdates) : xw.WriteEndElement()
        xw.WriteStartElement("FontName") : xw.WriteString(DefaultFontname) : xw.WriteEndElement()
        xw.WriteStartElement("FontSize") : xw.WriteString(DefaultFontsize) : xw.WriteEndElement()
        xw.WriteStartElement("Calibration") : xw.WriteString(calibration) : xw.WriteEndElement()
        ' Only the index is stored; metrics_str is not written.
        xw.WriteStartElement("Metrics") : xw.WriteString(metrics) : xw.WriteEndElement()
        xw.WriteEndElement()
        xw.WriteEndDocument()
        xw.Flush()
        xw.Close()
        ' Closing also fires FormClosing, which reassigns the disclaimer and corners values from
        ' the same controls.
        Me.Close()
    End Sub

    Private Sub ButtonFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFont.Click
        Dim ob1 As Font, ex As Exception

        ' The empty Catch ends the handler silently on any exception. A non-numeric size text
        ' fails while building the font, before the dialog is shown.
        Try
            ob1 = New Font(TextBoxFontname.Text, TextBoxFontsize.Text)
            FontDialog1.Font = ob1
            If FontDialog1.ShowDialog() = DialogResult.OK Then
                ob1 = FontDialog1.Font
                TextBoxFontname.Text = ob1.Name
                TextBoxFontsize.Text = ob1.Size
                ' The comparison is numeric, so a chosen 16 shows 13. DefaultFontsize still takes
                ' the dialog size, but OK later reads the text box with Val, so the saved size is
                ' the capped one.
                If TextBoxFontsize.Text > 13 Then TextBoxFontsize.Text = 13
                DefaultFontname = ob1.Name
                DefaultFontsize = ob1.Size
            End If
        Catch ex
        End Try

    End Sub
End Class
