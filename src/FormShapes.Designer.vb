<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormShapes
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
        Me.components = New System.ComponentModel.Container()
        Me.ButtonRectangle = New System.Windows.Forms.Button()
        Me.ButtonEllipse = New System.Windows.Forms.Button()
        Me.ButtonRounded = New System.Windows.Forms.Button()
        Me.ButtonArrow = New System.Windows.Forms.Button()
        Me.ButtonRotatable = New System.Windows.Forms.Button()
        Me.ButtonBubble = New System.Windows.Forms.Button()
        Me.LabelInstructions = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ButtonRectangle
        '
        Me.ButtonRectangle.Location = New System.Drawing.Point(12, 30)
        Me.ButtonRectangle.Name = "ButtonRectangle"
        Me.ButtonRectangle.Size = New System.Drawing.Size(56, 48)
        Me.ButtonRectangle.TabIndex = 0
        Me.ButtonRectangle.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.ButtonRectangle, "Rectangle")
        Me.ButtonRectangle.UseVisualStyleBackColor = True
        '
        'ButtonEllipse
        '
        Me.ButtonEllipse.Location = New System.Drawing.Point(74, 30)
        Me.ButtonEllipse.Name = "ButtonEllipse"
        Me.ButtonEllipse.Size = New System.Drawing.Size(56, 48)
        Me.ButtonEllipse.TabIndex = 1
        Me.ButtonEllipse.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.ButtonEllipse, "Ellipse")
        Me.ButtonEllipse.UseVisualStyleBackColor = True
        '
        'ButtonRounded
        '
        Me.ButtonRounded.Location = New System.Drawing.Point(136, 30)
        Me.ButtonRounded.Name = "ButtonRounded"
        Me.ButtonRounded.Size = New System.Drawing.Size(56, 48)
        Me.ButtonRounded.TabIndex = 2
        Me.ButtonRounded.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.ButtonRounded, "Rounded rectangle")
        Me.ButtonRounded.UseVisualStyleBackColor = True
        '
        'ButtonArrow
        '
        Me.ButtonArrow.Location = New System.Drawing.Point(12, 84)
        Me.ButtonArrow.Name = "ButtonArrow"
        Me.ButtonArrow.Size = New System.Drawing.Size(56, 48)
        Me.ButtonArrow.TabIndex = 3
        Me.ButtonArrow.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.ButtonArrow, "Arrow")
        Me.ButtonArrow.UseVisualStyleBackColor = True
        '
        'ButtonRotatable
        '
        Me.ButtonRotatable.Location = New System.Drawing.Point(74, 84)
        Me.ButtonRotatable.Name = "ButtonRotatable"
        Me.ButtonRotatable.Size = New System.Drawing.Size(56, 48)
        Me.ButtonRotatable.TabIndex = 4
        Me.ButtonRotatable.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.ButtonRotatable, "Rectangle that turns by quarters (Rotate button)")
        Me.ButtonRotatable.UseVisualStyleBackColor = True
        '
        'ButtonBubble
        '
        Me.ButtonBubble.Location = New System.Drawing.Point(136, 84)
        Me.ButtonBubble.Name = "ButtonBubble"
        Me.ButtonBubble.Size = New System.Drawing.Size(56, 48)
        Me.ButtonBubble.TabIndex = 5
        Me.ButtonBubble.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.ButtonBubble, "Text bubble (Flip button for the other three)")
        Me.ButtonBubble.UseVisualStyleBackColor = True
        '
        'LabelInstructions
        '
        Me.LabelInstructions.AutoSize = True
        Me.LabelInstructions.Location = New System.Drawing.Point(9, 9)
        Me.LabelInstructions.Name = "LabelInstructions"
        Me.LabelInstructions.Size = New System.Drawing.Size(175, 13)
        Me.LabelInstructions.TabIndex = 6
        Me.LabelInstructions.Text = "Pick a shape, then drag it on the map."
        '
        'FormShapes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(204, 144)
        Me.Controls.Add(Me.LabelInstructions)
        Me.Controls.Add(Me.ButtonBubble)
        Me.Controls.Add(Me.ButtonRotatable)
        Me.Controls.Add(Me.ButtonArrow)
        Me.Controls.Add(Me.ButtonRounded)
        Me.Controls.Add(Me.ButtonEllipse)
        Me.Controls.Add(Me.ButtonRectangle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormShapes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Rectangle, shapes"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonRectangle As System.Windows.Forms.Button
    Friend WithEvents ButtonEllipse As System.Windows.Forms.Button
    Friend WithEvents ButtonRounded As System.Windows.Forms.Button
    Friend WithEvents ButtonArrow As System.Windows.Forms.Button
    Friend WithEvents ButtonRotatable As System.Windows.Forms.Button
    Friend WithEvents ButtonBubble As System.Windows.Forms.Button
    Friend WithEvents LabelInstructions As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
