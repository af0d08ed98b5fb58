<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfirmation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConfirmation))
        Me.ButtonConfirmCancel = New System.Windows.Forms.Button()
        Me.ButtonConfirmOK = New System.Windows.Forms.Button()
        Me.ButtonConfirmClose = New System.Windows.Forms.Button()
        Me.ButtonUndo = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ButtonConfirmCancel
        '
        Me.ButtonConfirmCancel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonConfirmCancel.Location = New System.Drawing.Point(12, 74)
        Me.ButtonConfirmCancel.Name = "ButtonConfirmCancel"
        Me.ButtonConfirmCancel.Size = New System.Drawing.Size(93, 25)
        Me.ButtonConfirmCancel.TabIndex = 44
        Me.ButtonConfirmCancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.ButtonConfirmCancel, "Cancel the path drawing.")
        Me.ButtonConfirmCancel.UseVisualStyleBackColor = False
        '
        'ButtonConfirmOK
        '
        Me.ButtonConfirmOK.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonConfirmOK.Location = New System.Drawing.Point(12, 12)
        Me.ButtonConfirmOK.Name = "ButtonConfirmOK"
        Me.ButtonConfirmOK.Size = New System.Drawing.Size(93, 25)
        Me.ButtonConfirmOK.TabIndex = 43
        Me.ButtonConfirmOK.Text = "OK Done"
        Me.ToolTip1.SetToolTip(Me.ButtonConfirmOK, "The path is complete. Confirm.")
        Me.ButtonConfirmOK.UseVisualStyleBackColor = False
        '
        'ButtonConfirmClose
        '
        Me.ButtonConfirmClose.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonConfirmClose.Location = New System.Drawing.Point(12, 43)
        Me.ButtonConfirmClose.Name = "ButtonConfirmClose"
        Me.ButtonConfirmClose.Size = New System.Drawing.Size(93, 25)
        Me.ButtonConfirmClose.TabIndex = 45
        Me.ButtonConfirmClose.Text = "Close the path"
        Me.ToolTip1.SetToolTip(Me.ButtonConfirmClose, "Automatically close the path. Confirm.")
        Me.ButtonConfirmClose.UseVisualStyleBackColor = False
        '
        'ButtonUndo
        '
        Me.ButtonUndo.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonUndo.Image = CType(resources.GetObject("ButtonUndo.Image"), System.Drawing.Image)
        Me.ButtonUndo.Location = New System.Drawing.Point(73, 105)
        Me.ButtonUndo.Name = "ButtonUndo"
        Me.ButtonUndo.Size = New System.Drawing.Size(32, 30)
        Me.ButtonUndo.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.ButtonUndo, "Undo last line")
        Me.ButtonUndo.UseVisualStyleBackColor = False
        '
        'FormConfirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(119, 145)
        Me.Controls.Add(Me.ButtonUndo)
        Me.Controls.Add(Me.ButtonConfirmClose)
        Me.Controls.Add(Me.ButtonConfirmCancel)
        Me.Controls.Add(Me.ButtonConfirmOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConfirmation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Path lines"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonConfirmCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonConfirmOK As System.Windows.Forms.Button
    Friend WithEvents ButtonConfirmClose As System.Windows.Forms.Button
    Friend WithEvents ButtonUndo As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
