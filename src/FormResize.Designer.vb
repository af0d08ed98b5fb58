<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormResize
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormResize))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonBringtofront = New System.Windows.Forms.Button()
        Me.LabelBend = New System.Windows.Forms.Label()
        Me.LabelThickness = New System.Windows.Forms.Label()
        Me.LabelOpacity = New System.Windows.Forms.Label()
        Me.ButtonBendPlus = New System.Windows.Forms.Button()
        Me.ButtonBendMinus = New System.Windows.Forms.Button()
        Me.ButtonBend = New System.Windows.Forms.Button()
        Me.ButtonRotatePlus = New System.Windows.Forms.Button()
        Me.ButtonOpacityPlus = New System.Windows.Forms.Button()
        Me.ButtonOpacityMinus = New System.Windows.Forms.Button()
        Me.ButtonFlip = New System.Windows.Forms.Button()
        Me.ButtonAdjustments = New System.Windows.Forms.Button()
        Me.GroupBoxResize = New System.Windows.Forms.GroupBox()
        Me.ButtonHeightMinus = New System.Windows.Forms.Button()
        Me.ButtonHeightPlus = New System.Windows.Forms.Button()
        Me.ButtonWidthMinus = New System.Windows.Forms.Button()
        Me.ButtonWidthPlus = New System.Windows.Forms.Button()
        Me.LabelHeight = New System.Windows.Forms.Label()
        Me.LabelWidth = New System.Windows.Forms.Label()
        Me.LabelSteps = New System.Windows.Forms.Label()
        Me.ButtonThicknessPlus = New System.Windows.Forms.Button()
        Me.ButtonThicknessMinus = New System.Windows.Forms.Button()
        Me.ButtonArrows = New System.Windows.Forms.Button()
        Me.ButtonUtility = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonWhite = New System.Windows.Forms.Button()
        Me.ButtonRotate_Dash = New System.Windows.Forms.Button()
        Me.ButtonThickness = New System.Windows.Forms.Button()
        Me.ButtonColor = New System.Windows.Forms.Button()
        Me.ButtonOpacity = New System.Windows.Forms.Button()
        Me.ButtonText = New System.Windows.Forms.Button()
        Me.ButtonFill = New System.Windows.Forms.Button()
        Me.ButtonShape = New System.Windows.Forms.Button()
        Me.GroupBoxResize.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 462)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "           "
        '
        'ButtonBringtofront
        '
        Me.ButtonBringtofront.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonBringtofront.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBringtofront.ForeColor = System.Drawing.Color.Black
        Me.ButtonBringtofront.Location = New System.Drawing.Point(4, 452)
        Me.ButtonBringtofront.Name = "ButtonBringtofront"
        Me.ButtonBringtofront.Size = New System.Drawing.Size(80, 30)
        Me.ButtonBringtofront.TabIndex = 79
        Me.ButtonBringtofront.TabStop = False
        Me.ButtonBringtofront.Text = "To front"
        Me.ButtonBringtofront.UseVisualStyleBackColor = False
        '
        'LabelBend
        '
        Me.LabelBend.AutoSize = True
        Me.LabelBend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBend.Location = New System.Drawing.Point(4, 226)
        Me.LabelBend.Name = "LabelBend"
        Me.LabelBend.Size = New System.Drawing.Size(36, 15)
        Me.LabelBend.TabIndex = 78
        Me.LabelBend.Text = "Bend"
        '
        'LabelThickness
        '
        Me.LabelThickness.AutoSize = True
        Me.LabelThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelThickness.Location = New System.Drawing.Point(4, 205)
        Me.LabelThickness.Name = "LabelThickness"
        Me.LabelThickness.Size = New System.Drawing.Size(62, 15)
        Me.LabelThickness.TabIndex = 77
        Me.LabelThickness.Text = "Thickness"
        '
        'LabelOpacity
        '
        Me.LabelOpacity.AutoSize = True
        Me.LabelOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOpacity.Location = New System.Drawing.Point(4, 171)
        Me.LabelOpacity.Name = "LabelOpacity"
        Me.LabelOpacity.Size = New System.Drawing.Size(47, 15)
        Me.LabelOpacity.TabIndex = 76
        Me.LabelOpacity.Text = "Opacity"
        '
        'ButtonBendPlus
        '
        Me.ButtonBendPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBendPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBendPlus.Image = CType(resources.GetObject("ButtonBendPlus.Image"), System.Drawing.Image)
        Me.ButtonBendPlus.Location = New System.Drawing.Point(70, 224)
        Me.ButtonBendPlus.Name = "ButtonBendPlus"
        Me.ButtonBendPlus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonBendPlus.TabIndex = 75
        Me.ButtonBendPlus.TabStop = False
        Me.ButtonBendPlus.UseVisualStyleBackColor = False
        '
        'ButtonBendMinus
        '
        Me.ButtonBendMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBendMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBendMinus.Image = CType(resources.GetObject("ButtonBendMinus.Image"), System.Drawing.Image)
        Me.ButtonBendMinus.Location = New System.Drawing.Point(104, 224)
        Me.ButtonBendMinus.Name = "ButtonBendMinus"
        Me.ButtonBendMinus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonBendMinus.TabIndex = 74
        Me.ButtonBendMinus.TabStop = False
        Me.ButtonBendMinus.UseVisualStyleBackColor = False
        '
        'ButtonBend
        '
        Me.ButtonBend.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBend.Image = CType(resources.GetObject("ButtonBend.Image"), System.Drawing.Image)
        Me.ButtonBend.Location = New System.Drawing.Point(140, 224)
        Me.ButtonBend.Name = "ButtonBend"
        Me.ButtonBend.Size = New System.Drawing.Size(30, 30)
        Me.ButtonBend.TabIndex = 73
        Me.ButtonBend.TabStop = False
        Me.ButtonBend.UseVisualStyleBackColor = False
        '
        'ButtonRotatePlus
        '
        Me.ButtonRotatePlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonRotatePlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRotatePlus.Image = CType(resources.GetObject("ButtonRotatePlus.Image"), System.Drawing.Image)
        Me.ButtonRotatePlus.Location = New System.Drawing.Point(139, 360)
        Me.ButtonRotatePlus.Name = "ButtonRotatePlus"
        Me.ButtonRotatePlus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonRotatePlus.TabIndex = 72
        Me.ButtonRotatePlus.TabStop = False
        Me.ButtonRotatePlus.UseVisualStyleBackColor = False
        '
        'ButtonOpacityPlus
        '
        Me.ButtonOpacityPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOpacityPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpacityPlus.Image = CType(resources.GetObject("ButtonOpacityPlus.Image"), System.Drawing.Image)
        Me.ButtonOpacityPlus.Location = New System.Drawing.Point(70, 169)
        Me.ButtonOpacityPlus.Name = "ButtonOpacityPlus"
        Me.ButtonOpacityPlus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonOpacityPlus.TabIndex = 70
        Me.ButtonOpacityPlus.TabStop = False
        Me.ButtonOpacityPlus.UseVisualStyleBackColor = False
        '
        'ButtonOpacityMinus
        '
        Me.ButtonOpacityMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOpacityMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpacityMinus.Image = CType(resources.GetObject("ButtonOpacityMinus.Image"), System.Drawing.Image)
        Me.ButtonOpacityMinus.Location = New System.Drawing.Point(104, 169)
        Me.ButtonOpacityMinus.Name = "ButtonOpacityMinus"
        Me.ButtonOpacityMinus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonOpacityMinus.TabIndex = 69
        Me.ButtonOpacityMinus.TabStop = False
        Me.ButtonOpacityMinus.UseVisualStyleBackColor = False
        '
        'ButtonFlip
        '
        Me.ButtonFlip.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonFlip.Location = New System.Drawing.Point(4, 272)
        Me.ButtonFlip.Name = "ButtonFlip"
        Me.ButtonFlip.Size = New System.Drawing.Size(165, 30)
        Me.ButtonFlip.TabIndex = 68
        Me.ButtonFlip.TabStop = False
        Me.ButtonFlip.Text = "Flip"
        Me.ButtonFlip.UseVisualStyleBackColor = False
        '
        'ButtonAdjustments
        '
        Me.ButtonAdjustments.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonAdjustments.Location = New System.Drawing.Point(4, 290)
        Me.ButtonAdjustments.Name = "ButtonAdjustments"
        Me.ButtonAdjustments.Size = New System.Drawing.Size(165, 30)
        Me.ButtonAdjustments.TabIndex = 67
        Me.ButtonAdjustments.TabStop = False
        Me.ButtonAdjustments.Text = "Adjust points"
        Me.ButtonAdjustments.UseVisualStyleBackColor = False
        '
        'GroupBoxResize
        '
        Me.GroupBoxResize.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.GroupBoxResize.Controls.Add(Me.ButtonHeightMinus)
        Me.GroupBoxResize.Controls.Add(Me.ButtonHeightPlus)
        Me.GroupBoxResize.Controls.Add(Me.ButtonWidthMinus)
        Me.GroupBoxResize.Controls.Add(Me.ButtonWidthPlus)
        Me.GroupBoxResize.Controls.Add(Me.LabelHeight)
        Me.GroupBoxResize.Controls.Add(Me.LabelWidth)
        Me.GroupBoxResize.Controls.Add(Me.LabelSteps)
        Me.GroupBoxResize.Location = New System.Drawing.Point(4, 2)
        Me.GroupBoxResize.Name = "GroupBoxResize"
        Me.GroupBoxResize.Size = New System.Drawing.Size(165, 90)
        Me.GroupBoxResize.TabIndex = 66
        Me.GroupBoxResize.TabStop = False
        Me.GroupBoxResize.Text = "Resize"
        '
        'ButtonHeightMinus
        '
        Me.ButtonHeightMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonHeightMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHeightMinus.Image = CType(resources.GetObject("ButtonHeightMinus.Image"), System.Drawing.Image)
        Me.ButtonHeightMinus.Location = New System.Drawing.Point(91, 38)
        Me.ButtonHeightMinus.Name = "ButtonHeightMinus"
        Me.ButtonHeightMinus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonHeightMinus.TabIndex = 90
        Me.ButtonHeightMinus.TabStop = False
        Me.ButtonHeightMinus.UseVisualStyleBackColor = False
        '
        'ButtonHeightPlus
        '
        Me.ButtonHeightPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonHeightPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHeightPlus.Image = CType(resources.GetObject("ButtonHeightPlus.Image"), System.Drawing.Image)
        Me.ButtonHeightPlus.Location = New System.Drawing.Point(122, 38)
        Me.ButtonHeightPlus.Name = "ButtonHeightPlus"
        Me.ButtonHeightPlus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonHeightPlus.TabIndex = 89
        Me.ButtonHeightPlus.TabStop = False
        Me.ButtonHeightPlus.UseVisualStyleBackColor = False
        '
        'ButtonWidthMinus
        '
        Me.ButtonWidthMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonWidthMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonWidthMinus.Image = CType(resources.GetObject("ButtonWidthMinus.Image"), System.Drawing.Image)
        Me.ButtonWidthMinus.Location = New System.Drawing.Point(12, 38)
        Me.ButtonWidthMinus.Name = "ButtonWidthMinus"
        Me.ButtonWidthMinus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonWidthMinus.TabIndex = 88
        Me.ButtonWidthMinus.TabStop = False
        Me.ButtonWidthMinus.UseVisualStyleBackColor = False
        '
        'ButtonWidthPlus
        '
        Me.ButtonWidthPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonWidthPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonWidthPlus.Image = CType(resources.GetObject("ButtonWidthPlus.Image"), System.Drawing.Image)
        Me.ButtonWidthPlus.Location = New System.Drawing.Point(44, 38)
        Me.ButtonWidthPlus.Name = "ButtonWidthPlus"
        Me.ButtonWidthPlus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonWidthPlus.TabIndex = 87
        Me.ButtonWidthPlus.TabStop = False
        Me.ButtonWidthPlus.UseVisualStyleBackColor = False
        '
        'LabelHeight
        '
        Me.LabelHeight.AutoSize = True
        Me.LabelHeight.Location = New System.Drawing.Point(90, 20)
        Me.LabelHeight.Name = "LabelHeight"
        Me.LabelHeight.Size = New System.Drawing.Size(38, 13)
        Me.LabelHeight.TabIndex = 36
        Me.LabelHeight.Text = "Height"
        '
        'LabelWidth
        '
        Me.LabelWidth.AutoSize = True
        Me.LabelWidth.Location = New System.Drawing.Point(12, 20)
        Me.LabelWidth.Name = "LabelWidth"
        Me.LabelWidth.Size = New System.Drawing.Size(35, 13)
        Me.LabelWidth.TabIndex = 35
        Me.LabelWidth.Text = "Width"
        '
        'LabelSteps
        '
        Me.LabelSteps.AutoSize = True
        Me.LabelSteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSteps.Location = New System.Drawing.Point(13, 70)
        Me.LabelSteps.Name = "LabelSteps"
        Me.LabelSteps.Size = New System.Drawing.Size(117, 12)
        Me.LabelSteps.TabIndex = 34
        Me.LabelSteps.Text = "Press CTRL for small steps"
        '
        'ButtonThicknessPlus
        '
        Me.ButtonThicknessPlus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonThicknessPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonThicknessPlus.Image = CType(resources.GetObject("ButtonThicknessPlus.Image"), System.Drawing.Image)
        Me.ButtonThicknessPlus.Location = New System.Drawing.Point(70, 205)
        Me.ButtonThicknessPlus.Name = "ButtonThicknessPlus"
        Me.ButtonThicknessPlus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonThicknessPlus.TabIndex = 65
        Me.ButtonThicknessPlus.TabStop = False
        Me.ButtonThicknessPlus.UseVisualStyleBackColor = False
        '
        'ButtonThicknessMinus
        '
        Me.ButtonThicknessMinus.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonThicknessMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonThicknessMinus.Image = CType(resources.GetObject("ButtonThicknessMinus.Image"), System.Drawing.Image)
        Me.ButtonThicknessMinus.Location = New System.Drawing.Point(104, 205)
        Me.ButtonThicknessMinus.Name = "ButtonThicknessMinus"
        Me.ButtonThicknessMinus.Size = New System.Drawing.Size(30, 30)
        Me.ButtonThicknessMinus.TabIndex = 64
        Me.ButtonThicknessMinus.TabStop = False
        Me.ButtonThicknessMinus.UseVisualStyleBackColor = False
        '
        'ButtonArrows
        '
        Me.ButtonArrows.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonArrows.Location = New System.Drawing.Point(4, 400)
        Me.ButtonArrows.Name = "ButtonArrows"
        Me.ButtonArrows.Size = New System.Drawing.Size(165, 30)
        Me.ButtonArrows.TabIndex = 63
        Me.ButtonArrows.TabStop = False
        Me.ButtonArrows.Text = "Add arrow head(s)"
        Me.ButtonArrows.UseVisualStyleBackColor = False
        '
        'ButtonUtility
        '
        Me.ButtonUtility.Location = New System.Drawing.Point(131, 459)
        Me.ButtonUtility.Name = "ButtonUtility"
        Me.ButtonUtility.Size = New System.Drawing.Size(43, 23)
        Me.ButtonUtility.TabIndex = 59
        Me.ButtonUtility.TabStop = False
        Me.ButtonUtility.Text = "Utility"
        Me.ButtonUtility.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelete.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonDelete.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonDelete.Location = New System.Drawing.Point(89, 452)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(80, 30)
        Me.ButtonDelete.TabIndex = 62
        Me.ButtonDelete.TabStop = False
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'ButtonWhite
        '
        Me.ButtonWhite.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonWhite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonWhite.Location = New System.Drawing.Point(5, 246)
        Me.ButtonWhite.Name = "ButtonWhite"
        Me.ButtonWhite.Size = New System.Drawing.Size(165, 30)
        Me.ButtonWhite.TabIndex = 61
        Me.ButtonWhite.TabStop = False
        Me.ButtonWhite.Text = "Transparent White (Toggle)"
        Me.ButtonWhite.UseVisualStyleBackColor = False
        '
        'ButtonRotate_Dash
        '
        Me.ButtonRotate_Dash.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonRotate_Dash.Location = New System.Drawing.Point(4, 360)
        Me.ButtonRotate_Dash.Name = "ButtonRotate_Dash"
        Me.ButtonRotate_Dash.Size = New System.Drawing.Size(134, 30)
        Me.ButtonRotate_Dash.TabIndex = 60
        Me.ButtonRotate_Dash.TabStop = False
        Me.ButtonRotate_Dash.Text = "Rotate"
        Me.ButtonRotate_Dash.UseVisualStyleBackColor = False
        '
        'ButtonThickness
        '
        Me.ButtonThickness.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonThickness.Image = CType(resources.GetObject("ButtonThickness.Image"), System.Drawing.Image)
        Me.ButtonThickness.Location = New System.Drawing.Point(140, 205)
        Me.ButtonThickness.Name = "ButtonThickness"
        Me.ButtonThickness.Size = New System.Drawing.Size(30, 30)
        Me.ButtonThickness.TabIndex = 58
        Me.ButtonThickness.TabStop = False
        Me.ButtonThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonThickness.UseVisualStyleBackColor = False
        '
        'ButtonColor
        '
        Me.ButtonColor.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonColor.Location = New System.Drawing.Point(4, 423)
        Me.ButtonColor.Name = "ButtonColor"
        Me.ButtonColor.Size = New System.Drawing.Size(165, 30)
        Me.ButtonColor.TabIndex = 57
        Me.ButtonColor.TabStop = False
        Me.ButtonColor.Text = "Color"
        Me.ButtonColor.UseVisualStyleBackColor = False
        '
        'ButtonOpacity
        '
        Me.ButtonOpacity.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOpacity.Image = CType(resources.GetObject("ButtonOpacity.Image"), System.Drawing.Image)
        Me.ButtonOpacity.Location = New System.Drawing.Point(140, 169)
        Me.ButtonOpacity.Name = "ButtonOpacity"
        Me.ButtonOpacity.Size = New System.Drawing.Size(30, 30)
        Me.ButtonOpacity.TabIndex = 56
        Me.ButtonOpacity.TabStop = False
        Me.ButtonOpacity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonOpacity.UseVisualStyleBackColor = False
        '
        'ButtonText
        '
        Me.ButtonText.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonText.Location = New System.Drawing.Point(4, 310)
        Me.ButtonText.Name = "ButtonText"
        Me.ButtonText.Size = New System.Drawing.Size(165, 30)
        Me.ButtonText.TabIndex = 55
        Me.ButtonText.TabStop = False
        Me.ButtonText.Text = "Text edit"
        Me.ButtonText.UseVisualStyleBackColor = False
        '
        'ButtonFill
        '
        Me.ButtonFill.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonFill.Location = New System.Drawing.Point(4, 380)
        Me.ButtonFill.Name = "ButtonFill"
        Me.ButtonFill.Size = New System.Drawing.Size(165, 30)
        Me.ButtonFill.TabIndex = 81
        Me.ButtonFill.TabStop = False
        Me.ButtonFill.Text = "Fill options"
        Me.ButtonFill.UseVisualStyleBackColor = False
        '
        'ButtonShape
        '
        Me.ButtonShape.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonShape.Location = New System.Drawing.Point(4, 335)
        Me.ButtonShape.Name = "ButtonShape"
        Me.ButtonShape.Size = New System.Drawing.Size(165, 30)
        Me.ButtonShape.TabIndex = 82
        Me.ButtonShape.TabStop = False
        Me.ButtonShape.Text = "Shape"
        Me.ButtonShape.UseVisualStyleBackColor = False
        '
        'FormResize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ClientSize = New System.Drawing.Size(173, 492)
        Me.Controls.Add(Me.ButtonShape)
        Me.Controls.Add(Me.ButtonFill)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonBringtofront)
        Me.Controls.Add(Me.LabelBend)
        Me.Controls.Add(Me.LabelThickness)
        Me.Controls.Add(Me.LabelOpacity)
        Me.Controls.Add(Me.ButtonBendPlus)
        Me.Controls.Add(Me.ButtonBendMinus)
        Me.Controls.Add(Me.ButtonBend)
        Me.Controls.Add(Me.ButtonRotatePlus)
        Me.Controls.Add(Me.ButtonOpacityPlus)
        Me.Controls.Add(Me.ButtonOpacityMinus)
        Me.Controls.Add(Me.ButtonFlip)
        Me.Controls.Add(Me.ButtonAdjustments)
        Me.Controls.Add(Me.GroupBoxResize)
        Me.Controls.Add(Me.ButtonThicknessPlus)
        Me.Controls.Add(Me.ButtonThicknessMinus)
        Me.Controls.Add(Me.ButtonArrows)
        Me.Controls.Add(Me.ButtonUtility)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonWhite)
        Me.Controls.Add(Me.ButtonRotate_Dash)
        Me.Controls.Add(Me.ButtonThickness)
        Me.Controls.Add(Me.ButtonColor)
        Me.Controls.Add(Me.ButtonOpacity)
        Me.Controls.Add(Me.ButtonText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormResize"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Make changes"
        Me.GroupBoxResize.ResumeLayout(False)
        Me.GroupBoxResize.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonBringtofront As System.Windows.Forms.Button
    Friend WithEvents LabelBend As System.Windows.Forms.Label
    Friend WithEvents LabelThickness As System.Windows.Forms.Label
    Friend WithEvents LabelOpacity As System.Windows.Forms.Label
    Friend WithEvents ButtonBendPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonBendMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonBend As System.Windows.Forms.Button
    Friend WithEvents ButtonRotatePlus As System.Windows.Forms.Button
    Friend WithEvents ButtonOpacityPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonOpacityMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonFlip As System.Windows.Forms.Button
    Friend WithEvents ButtonAdjustments As System.Windows.Forms.Button
    Friend WithEvents GroupBoxResize As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSteps As System.Windows.Forms.Label
    Friend WithEvents ButtonThicknessPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonThicknessMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonArrows As System.Windows.Forms.Button
    Friend WithEvents ButtonUtility As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonWhite As System.Windows.Forms.Button
    Friend WithEvents ButtonRotate_Dash As System.Windows.Forms.Button
    Friend WithEvents ButtonThickness As System.Windows.Forms.Button
    Friend WithEvents ButtonColor As System.Windows.Forms.Button
    Friend WithEvents ButtonOpacity As System.Windows.Forms.Button
    Friend WithEvents ButtonText As System.Windows.Forms.Button
    Friend WithEvents ButtonFill As System.Windows.Forms.Button
    Friend WithEvents ButtonShape As System.Windows.Forms.Button
    Friend WithEvents LabelHeight As System.Windows.Forms.Label
    Friend WithEvents ButtonHeightMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonHeightPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonWidthMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonWidthPlus As System.Windows.Forms.Button
    Friend WithEvents LabelWidth As System.Windows.Forms.Label
End Class
