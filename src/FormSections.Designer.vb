<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSections
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBoxLabelText = New System.Windows.Forms.TextBox()
        Me.LabelLabelText = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ButtonColor = New System.Windows.Forms.Button()
        Me.ButtonPaste = New System.Windows.Forms.Button()
        Me.CheckBoxHideLabel = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInOutReversed = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSmallFont = New System.Windows.Forms.CheckBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelLabelText
        '
        Me.LabelLabelText.AutoSize = True
        Me.LabelLabelText.Location = New System.Drawing.Point(12, 12)
        Me.LabelLabelText.Name = "LabelLabelText"
        Me.LabelLabelText.Size = New System.Drawing.Size(57, 13)
        Me.LabelLabelText.TabIndex = 0
        Me.LabelLabelText.Text = "Label text:"
        '
        'TextBoxLabelText
        '
        Me.TextBoxLabelText.Location = New System.Drawing.Point(12, 30)
        Me.TextBoxLabelText.Name = "TextBoxLabelText"
        Me.TextBoxLabelText.Size = New System.Drawing.Size(260, 20)
        Me.TextBoxLabelText.TabIndex = 1
        '
        'ButtonColor
        '
        Me.ButtonColor.Location = New System.Drawing.Point(12, 58)
        Me.ButtonColor.Name = "ButtonColor"
        Me.ButtonColor.Size = New System.Drawing.Size(75, 23)
        Me.ButtonColor.TabIndex = 2
        Me.ButtonColor.Text = "Color..."
        Me.ButtonColor.UseVisualStyleBackColor = True
        '
        'ButtonPaste
        '
        Me.ButtonPaste.Location = New System.Drawing.Point(93, 58)
        Me.ButtonPaste.Name = "ButtonPaste"
        Me.ButtonPaste.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPaste.TabIndex = 3
        Me.ButtonPaste.Text = "Paste"
        Me.ButtonPaste.UseVisualStyleBackColor = True
        '
        'CheckBoxHideLabel
        '
        Me.CheckBoxHideLabel.AutoSize = True
        Me.CheckBoxHideLabel.Location = New System.Drawing.Point(12, 92)
        Me.CheckBoxHideLabel.Name = "CheckBoxHideLabel"
        Me.CheckBoxHideLabel.Size = New System.Drawing.Size(75, 17)
        Me.CheckBoxHideLabel.TabIndex = 4
        Me.CheckBoxHideLabel.Text = "Hide label"
        Me.CheckBoxHideLabel.UseVisualStyleBackColor = True
        '
        'CheckBoxInOutReversed
        '
        Me.CheckBoxInOutReversed.AutoSize = True
        Me.CheckBoxInOutReversed.Location = New System.Drawing.Point(12, 115)
        Me.CheckBoxInOutReversed.Name = "CheckBoxInOutReversed"
        Me.CheckBoxInOutReversed.Size = New System.Drawing.Size(170, 17)
        Me.CheckBoxInOutReversed.TabIndex = 5
        Me.CheckBoxInOutReversed.Text = "Label on the other side of line"
        Me.CheckBoxInOutReversed.UseVisualStyleBackColor = True
        '
        'CheckBoxSmallFont
        '
        Me.CheckBoxSmallFont.AutoSize = True
        Me.CheckBoxSmallFont.Location = New System.Drawing.Point(12, 138)
        Me.CheckBoxSmallFont.Name = "CheckBoxSmallFont"
        Me.CheckBoxSmallFont.Size = New System.Drawing.Size(73, 17)
        Me.CheckBoxSmallFont.TabIndex = 6
        Me.CheckBoxSmallFont.Text = "Small font"
        Me.CheckBoxSmallFont.UseVisualStyleBackColor = True
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(116, 168)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 7
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(197, 168)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 8
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'FormSections
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(284, 203)
        Me.Controls.Add(Me.LabelLabelText)
        Me.Controls.Add(Me.TextBoxLabelText)
        Me.Controls.Add(Me.ButtonColor)
        Me.Controls.Add(Me.ButtonPaste)
        Me.Controls.Add(Me.CheckBoxHideLabel)
        Me.Controls.Add(Me.CheckBoxInOutReversed)
        Me.Controls.Add(Me.CheckBoxSmallFont)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSections"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edit course labels"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxLabelText As System.Windows.Forms.TextBox
    Friend WithEvents LabelLabelText As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ButtonColor As System.Windows.Forms.Button
    Friend WithEvents ButtonPaste As System.Windows.Forms.Button
    Friend WithEvents CheckBoxHideLabel As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxInOutReversed As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSmallFont As System.Windows.Forms.CheckBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
End Class
