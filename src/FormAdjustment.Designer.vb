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
        Me.ButtonLeft = New System.Windows.Forms.Button()
        Me.ButtonRight = New System.Windows.Forms.Button()
        Me.ButtonDown = New System.Windows.Forms.Button()
        Me.ButtonUp = New System.Windows.Forms.Button()
        Me.ButtonFind = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelSteps = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonLeft
        '
        Me.ButtonLeft.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ButtonLeft.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonLeft.Image = CType(resources.GetObject("ButtonLeft.Image"), System.Drawing.Image)
        Me.ButtonLeft.Location = New System.Drawing.Point(6, 50)
        Me.ButtonLeft.Name = "ButtonLeft"
        Me.ButtonLeft.Size = New System.Drawing.Size(36, 36)
        Me.ButtonLeft.TabIndex = 25
        Me.ButtonLeft.TabStop = False
        Me.ButtonLeft.UseVisualStyleBackColor = True
        '
        'ButtonRight
        '
        Me.ButtonRight.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonRight.Image = CType(resources.GetObject("ButtonRight.Image"), System.Drawing.Image)
        Me.ButtonRight.Location = New System.Drawing.Point(77, 50)
        Me.ButtonRight.Name = "ButtonRight"
        Me.ButtonRight.Size = New System.Drawing.Size(36, 36)
        Me.ButtonRight.TabIndex = 26
        Me.ButtonRight.TabStop = False
        Me.ButtonRight.UseVisualStyleBackColor = True
        '
        'ButtonDown
        '
        Me.ButtonDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonDown.Image = CType(resources.GetObject("ButtonDown.Image"), System.Drawing.Image)
        Me.ButtonDown.Location = New System.Drawing.Point(42, 87)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(36, 36)
        Me.ButtonDown.TabIndex = 28
        Me.ButtonDown.TabStop = False
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'ButtonUp
        '
        Me.ButtonUp.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ButtonUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonUp.Image = CType(resources.GetObject("ButtonUp.Image"), System.Drawing.Image)
        Me.ButtonUp.Location = New System.Drawing.Point(42, 13)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(36, 36)
        Me.ButtonUp.TabIndex = 27
        Me.ButtonUp.TabStop = False
        Me.ButtonUp.UseVisualStyleBackColor = True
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
        Me.GroupBox2.Controls.Add(Me.ButtonLeft)
        Me.GroupBox2.Controls.Add(Me.ButtonDown)
        Me.GroupBox2.Controls.Add(Me.ButtonUp)
        Me.GroupBox2.Controls.Add(Me.ButtonRight)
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
    Friend WithEvents ButtonLeft As System.Windows.Forms.Button
    Friend WithEvents ButtonRight As System.Windows.Forms.Button
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSteps As System.Windows.Forms.Label
End Class
