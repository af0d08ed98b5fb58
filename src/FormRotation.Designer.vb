<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRotation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRotation))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonPlus = New System.Windows.Forms.Button()
        Me.ButtonMinus = New System.Windows.Forms.Button()
        Me.TextBoxAngle = New System.Windows.Forms.TextBox()
        Me.LabelInstructions = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(117, 124)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(71, 25)
        Me.ButtonOK.TabIndex = 49
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonPlus
        '
        Me.ButtonPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPlus.Image = CType(resources.GetObject("ButtonPlus.Image"), System.Drawing.Image)
        Me.ButtonPlus.Location = New System.Drawing.Point(121, 83)
        Me.ButtonPlus.Name = "ButtonPlus"
        Me.ButtonPlus.Size = New System.Drawing.Size(22, 22)
        Me.ButtonPlus.TabIndex = 48
        Me.ButtonPlus.TabStop = False
        Me.ButtonPlus.UseVisualStyleBackColor = True
        '
        'ButtonMinus
        '
        Me.ButtonMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMinus.Image = CType(resources.GetObject("ButtonMinus.Image"), System.Drawing.Image)
        Me.ButtonMinus.Location = New System.Drawing.Point(164, 83)
        Me.ButtonMinus.Name = "ButtonMinus"
        Me.ButtonMinus.Size = New System.Drawing.Size(22, 22)
        Me.ButtonMinus.TabIndex = 47
        Me.ButtonMinus.TabStop = False
        Me.ButtonMinus.UseVisualStyleBackColor = True
        '
        'TextBoxAngle
        '
        Me.TextBoxAngle.Location = New System.Drawing.Point(15, 83)
        Me.TextBoxAngle.Name = "TextBoxAngle"
        Me.TextBoxAngle.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxAngle.TabIndex = 45
        '
        'LabelInstructions
        '
        Me.LabelInstructions.AutoSize = True
        Me.LabelInstructions.Location = New System.Drawing.Point(12, 9)
        Me.LabelInstructions.Name = "LabelInstructions"
        Me.LabelInstructions.Size = New System.Drawing.Size(176, 65)
        Me.LabelInstructions.TabIndex = 46
        Me.LabelInstructions.Text = "Enter a rotation angle (1 - 360): " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Positive clockwise. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Negative for counterc" & _
            "lockwise." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Or, click on +/- for small increments." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Or, draw a line at an angl" & _
            "e."
        '
        'FormRotation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(194, 154)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonPlus)
        Me.Controls.Add(Me.ButtonMinus)
        Me.Controls.Add(Me.TextBoxAngle)
        Me.Controls.Add(Me.LabelInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRotation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Rotation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonMinus As System.Windows.Forms.Button
    Friend WithEvents TextBoxAngle As System.Windows.Forms.TextBox
    Friend WithEvents LabelInstructions As System.Windows.Forms.Label
End Class
