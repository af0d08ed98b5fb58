<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAzimuth As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRealTimeUpdates As System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TextBoxCalibration As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxMetrics As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxFontsize As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFontname As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFont As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxCorners As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxThickLines As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShowScale As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShowAcres As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxPromptScale As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxLabels As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRef As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxDisclaimer As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBoxAzimuth = New System.Windows.Forms.CheckBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.TextBoxRealTimeUpdates = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.TextBoxCalibration = New System.Windows.Forms.TextBox
        Me.ComboBoxMetrics = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBoxFontsize = New System.Windows.Forms.TextBox
        Me.TextBoxFontname = New System.Windows.Forms.TextBox
        Me.ButtonFont = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.CheckBoxCorners = New System.Windows.Forms.CheckBox
        Me.CheckBoxThickLines = New System.Windows.Forms.CheckBox
        Me.CheckBoxShowScale = New System.Windows.Forms.CheckBox
        Me.CheckBoxShowAcres = New System.Windows.Forms.CheckBox
        Me.CheckBoxPromptScale = New System.Windows.Forms.CheckBox
        Me.ComboBoxLabels = New System.Windows.Forms.ComboBox
        Me.ComboBoxRef = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBoxDisclaimer = New System.Windows.Forms.TextBox
        Me.CheckBoxDisclaimer = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBoxAzimuth
        '
        Me.CheckBoxAzimuth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAzimuth.Location = New System.Drawing.Point(278, 223)
        Me.CheckBoxAzimuth.Name = "CheckBoxAzimuth"
        Me.CheckBoxAzimuth.Size = New System.Drawing.Size(112, 24)
        Me.CheckBoxAzimuth.TabIndex = 1
        Me.CheckBoxAzimuth.TabStop = False
        Me.CheckBoxAzimuth.Text = "Azimuth method"
        '
        'ButtonOK
        '
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOK.Location = New System.Drawing.Point(231, 394)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 25)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.TabStop = False
        Me.ButtonOK.Text = "Update"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonCancel.Location = New System.Drawing.Point(337, 394)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 25)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.TabStop = False
        Me.ButtonCancel.Text = "Cancel"
        '
        'TextBoxRealTimeUpdates
        '
        Me.TextBoxRealTimeUpdates.Location = New System.Drawing.Point(278, 273)
        Me.TextBoxRealTimeUpdates.Name = "TextBoxRealTimeUpdates"
        Me.TextBoxRealTimeUpdates.Size = New System.Drawing.Size(48, 21)
        Me.TextBoxRealTimeUpdates.TabIndex = 9
        Me.TextBoxRealTimeUpdates.TabStop = False
        Me.TextBoxRealTimeUpdates.Text = "100"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(275, 252)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Max real-time updates"
        '
        'TextBoxCalibration
        '
        Me.TextBoxCalibration.Location = New System.Drawing.Point(278, 327)
        Me.TextBoxCalibration.Name = "TextBoxCalibration"
        Me.TextBoxCalibration.ReadOnly = True
        Me.TextBoxCalibration.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxCalibration.TabIndex = 1
        Me.TextBoxCalibration.TabStop = False
        Me.TextBoxCalibration.Text = "1.000"
        Me.TextBoxCalibration.Visible = False
        '
        'ComboBoxMetrics
        '
        Me.ComboBoxMetrics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMetrics.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxMetrics.Location = New System.Drawing.Point(13, 281)
        Me.ComboBoxMetrics.Name = "ComboBoxMetrics"
        Me.ComboBoxMetrics.Size = New System.Drawing.Size(227, 24)
        Me.ComboBoxMetrics.TabIndex = 52
        Me.ComboBoxMetrics.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 260)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Metrics"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(278, 307)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(152, 17)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "Calibration (advanced)"
        Me.Label4.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxFontsize)
        Me.GroupBox2.Controls.Add(Me.TextBoxFontname)
        Me.GroupBox2.Controls.Add(Me.ButtonFont)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(281, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(156, 93)
        Me.GroupBox2.TabIndex = 76
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Font size and name*"
        '
        'TextBoxFontsize
        '
        Me.TextBoxFontsize.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxFontsize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxFontsize.Location = New System.Drawing.Point(8, 72)
        Me.TextBoxFontsize.Name = "TextBoxFontsize"
        Me.TextBoxFontsize.ReadOnly = True
        Me.TextBoxFontsize.Size = New System.Drawing.Size(32, 15)
        Me.TextBoxFontsize.TabIndex = 13
        Me.TextBoxFontsize.TabStop = False
        Me.TextBoxFontsize.Text = "00"
        '
        'TextBoxFontname
        '
        Me.TextBoxFontname.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxFontname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxFontname.Location = New System.Drawing.Point(8, 50)
        Me.TextBoxFontname.Multiline = True
        Me.TextBoxFontname.Name = "TextBoxFontname"
        Me.TextBoxFontname.ReadOnly = True
        Me.TextBoxFontname.Size = New System.Drawing.Size(110, 16)
        Me.TextBoxFontname.TabIndex = 12
        Me.TextBoxFontname.TabStop = False
        Me.TextBoxFontname.Text = "xxx"
        '
        'ButtonFont
        '
        Me.ButtonFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonFont.Location = New System.Drawing.Point(8, 24)
        Me.ButtonFont.Name = "ButtonFont"
        Me.ButtonFont.Size = New System.Drawing.Size(100, 24)
        Me.ButtonFont.TabIndex = 0
        Me.ButtonFont.TabStop = False
        Me.ButtonFont.Text = "Select font"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 206)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 16)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Type of course labels"
        '
        'CheckBoxCorners
        '
        Me.CheckBoxCorners.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxCorners.Location = New System.Drawing.Point(16, 85)
        Me.CheckBoxCorners.Name = "CheckBoxCorners"
        Me.CheckBoxCorners.Size = New System.Drawing.Size(128, 24)
        Me.CheckBoxCorners.TabIndex = 72
        Me.CheckBoxCorners.TabStop = False
        Me.CheckBoxCorners.Text = "Show corner circles*"
        '
        'CheckBoxThickLines
        '
        Me.CheckBoxThickLines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxThickLines.Location = New System.Drawing.Point(16, 54)
        Me.CheckBoxThickLines.Name = "CheckBoxThickLines"
        Me.CheckBoxThickLines.Size = New System.Drawing.Size(120, 24)
        Me.CheckBoxThickLines.TabIndex = 71
        Me.CheckBoxThickLines.Text = "Thick lines"
        '
        'CheckBoxShowScale
        '
        Me.CheckBoxShowScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxShowScale.Location = New System.Drawing.Point(160, 54)
        Me.CheckBoxShowScale.Name = "CheckBoxShowScale"
        Me.CheckBoxShowScale.Size = New System.Drawing.Size(120, 24)
        Me.CheckBoxShowScale.TabIndex = 70
        Me.CheckBoxShowScale.TabStop = False
        Me.CheckBoxShowScale.Text = "Show scale"
        '
        'CheckBoxShowAcres
        '
        Me.CheckBoxShowAcres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxShowAcres.Location = New System.Drawing.Point(160, 26)
        Me.CheckBoxShowAcres.Name = "CheckBoxShowAcres"
        Me.CheckBoxShowAcres.Size = New System.Drawing.Size(120, 24)
        Me.CheckBoxShowAcres.TabIndex = 69
        Me.CheckBoxShowAcres.TabStop = False
        Me.CheckBoxShowAcres.Text = "Show acres"
        '
        'CheckBoxPromptScale
        '
        Me.CheckBoxPromptScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxPromptScale.Location = New System.Drawing.Point(16, 24)
        Me.CheckBoxPromptScale.Name = "CheckBoxPromptScale"
        Me.CheckBoxPromptScale.Size = New System.Drawing.Size(136, 24)
        Me.CheckBoxPromptScale.TabIndex = 67
        Me.CheckBoxPromptScale.TabStop = False
        Me.CheckBoxPromptScale.Text = "Prompt for scale"
        '
        'ComboBoxLabels
        '
        Me.ComboBoxLabels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxLabels.Location = New System.Drawing.Point(13, 227)
        Me.ComboBoxLabels.Name = "ComboBoxLabels"
        Me.ComboBoxLabels.Size = New System.Drawing.Size(227, 24)
        Me.ComboBoxLabels.TabIndex = 77
        Me.ComboBoxLabels.TabStop = False
        '
        'ComboBoxRef
        '
        Me.ComboBoxRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRef.FormattingEnabled = True
        Me.ComboBoxRef.Location = New System.Drawing.Point(13, 340)
        Me.ComboBoxRef.Name = "ComboBoxRef"
        Me.ComboBoxRef.Size = New System.Drawing.Size(226, 24)
        Me.ComboBoxRef.TabIndex = 79
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 318)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 17)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Location of course label table"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxDisclaimer)
        Me.GroupBox1.Controls.Add(Me.CheckBoxDisclaimer)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 76)
        Me.GroupBox1.TabIndex = 82
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Disclaimer*"
        '
        'TextBoxDisclaimer
        '
        Me.TextBoxDisclaimer.Location = New System.Drawing.Point(12, 21)
        Me.TextBoxDisclaimer.Name = "TextBoxDisclaimer"
        Me.TextBoxDisclaimer.Size = New System.Drawing.Size(392, 22)
        Me.TextBoxDisclaimer.TabIndex = 83
        Me.TextBoxDisclaimer.Text = "Errors and omissions excepted."
        '
        'CheckBoxDisclaimer
        '
        Me.CheckBoxDisclaimer.Checked = True
        Me.CheckBoxDisclaimer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDisclaimer.Location = New System.Drawing.Point(12, 51)
        Me.CheckBoxDisclaimer.Name = "CheckBoxDisclaimer"
        Me.CheckBoxDisclaimer.Size = New System.Drawing.Size(150, 24)
        Me.CheckBoxDisclaimer.TabIndex = 82
        Me.CheckBoxDisclaimer.TabStop = False
        Me.CheckBoxDisclaimer.Text = "Show disclaimer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 393)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 24)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "* These properties can be set for current " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "session; no need to press '" & _
            "Update'."
        '
        'FormSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(451, 431)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBoxRef)
        Me.Controls.Add(Me.ComboBoxLabels)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckBoxCorners)
        Me.Controls.Add(Me.CheckBoxThickLines)
        Me.Controls.Add(Me.CheckBoxShowScale)
        Me.Controls.Add(Me.CheckBoxShowAcres)
        Me.Controls.Add(Me.CheckBoxPromptScale)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxCalibration)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxMetrics)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxRealTimeUpdates)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.CheckBoxAzimuth)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Setup"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
