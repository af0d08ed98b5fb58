<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAdjustment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAdjustment))
        Me.Button9x = New System.Windows.Forms.Button()
        Me.Button3x = New System.Windows.Forms.Button()
        Me.Button6x = New System.Windows.Forms.Button()
        Me.Button12x = New System.Windows.Forms.Button()
        Me.ButtonFind = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelSteps = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button9x
        '
        Me.Button9x.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Button9x.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9x.Image = CType(resources.GetObject("Button9x.Image"), System.Drawing.Image)
        Me.Button9x.Location = New System.Drawing.Point(6, 50)
        Me.Button9x.Name = "Button9x"
        Me.Button9x.Size = New System.Drawing.Size(36, 36)
        Me.Button9x.TabIndex = 25
        Me.Button9x.TabStop = False
        Me.Button9x.UseVisualStyleBackColor = True
        '
        'Button3x
        '
        Me.Button3x.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3x.Image = CType(resources.GetObject("Button3x.Image"), System.Drawing.Image)
        Me.Button3x.Location = New System.Drawing.Point(77, 50)
        Me.Button3x.Name = "Button3x"
        Me.Button3x.Size = New System.Drawing.Size(36, 36)
        Me.Button3x.TabIndex = 26
        Me.Button3x.TabStop = False
        Me.Button3x.UseVisualStyleBackColor = True
        '
        'Button6x
        '
        Me.Button6x.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6x.Image = CType(resources.GetObject("Button6x.Image"), System.Drawing.Image)
        Me.Button6x.Location = New System.Drawing.Point(42, 87)
        Me.Button6x.Name = "Button6x"
        Me.Button6x.Size = New System.Drawing.Size(36, 36)
        Me.Button6x.TabIndex = 28
        Me.Button6x.TabStop = False
        Me.Button6x.UseVisualStyleBackColor = True
        '
        'Button12x
        '
        Me.Button12x.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Button12x.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12x.Image = CType(resources.GetObject("Button12x.Image"), System.Drawing.Image)
        Me.Button12x.Location = New System.Drawing.Point(42, 13)
        Me.Button12x.Name = "Button12x"
        Me.Button12x.Size = New System.Drawing.Size(36, 36)
        Me.Button12x.TabIndex = 27
        Me.Button12x.TabStop = False
        Me.Button12x.UseVisualStyleBackColor = True
        '
        'ButtonFind
        '
        Me.ButtonFind.Location = New System.Drawing.Point(5, 8)
        Me.ButtonFind.Name = "ButtonFind"
        Me.ButtonFind.Size = New System.Drawing.Size(118, 28)
        Me.ButtonFind.TabIndex = 36
        Me.ButtonFind.TabStop = False
        Me.ButtonFind.Text = "<< Set point >>"
        Me.ButtonFind.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button9x)
        Me.GroupBox2.Controls.Add(Me.Button6x)
        Me.GroupBox2.Controls.Add(Me.Button12x)
        Me.GroupBox2.Controls.Add(Me.Button3x)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 37)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(121, 139)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        '
        'LabelSteps
        '
        Me.LabelSteps.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSteps.AutoSize = True
        Me.LabelSteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSteps.Location = New System.Drawing.Point(7, 201)
        Me.LabelSteps.Name = "LabelSteps"
        Me.LabelSteps.Size = New System.Drawing.Size(117, 12)
        Me.LabelSteps.TabIndex = 39
        Me.LabelSteps.Text = "Press CTRL for small steps"
        '
        'FormAdjustment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(128, 222)
        Me.Controls.Add(Me.LabelSteps)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ButtonFind)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAdjustment"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Adjustment"
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button9x As System.Windows.Forms.Button
    Friend WithEvents Button3x As System.Windows.Forms.Button
    Friend WithEvents Button6x As System.Windows.Forms.Button
    Friend WithEvents Button12x As System.Windows.Forms.Button
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSteps As System.Windows.Forms.Label
End Class
