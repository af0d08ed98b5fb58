#Region "Imports"
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports System.Runtime.InteropServices.Marshal

#End Region

Partial Public Class FormImage
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImage))
        Me.PanelMap = New System.Windows.Forms.Panel()
        Me.PanelResize = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListBoxCourseLabels = New System.Windows.Forms.ListBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog2 = New System.Windows.Forms.PrintDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonMenuDraw = New System.Windows.Forms.Button()
        Me.ButtonMenuFile = New System.Windows.Forms.Button()
        Me.ButtonMenuSetup = New System.Windows.Forms.Button()
        Me.ButtonMenuHelp = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.LinkLabelHelp = New System.Windows.Forms.LinkLabel()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.ButtonEditLabels = New System.Windows.Forms.Button()
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.ButtonBack = New System.Windows.Forms.Button()
        Me.ButtonLabelsMagnifier = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ContextMenuStripDraw = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShapesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurvedTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighlightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EraseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoCutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListCursors = New System.Windows.Forms.ImageList(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TimerLabelHold = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStripFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveMapimageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCourseLabelListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintMapImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonCopy = New System.Windows.Forms.Button()
        Me.LabelCourseLabels = New System.Windows.Forms.Label()
        Me.SaveDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMap.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMenu.SuspendLayout()
        Me.ContextMenuStripDraw.SuspendLayout()
        Me.ContextMenuStripFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMap
        '
        Me.PanelMap.AutoScroll = True
        Me.PanelMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMap.Controls.Add(Me.PanelResize)
        Me.PanelMap.Controls.Add(Me.PictureBox1)
        Me.PanelMap.Location = New System.Drawing.Point(0, 66)
        Me.PanelMap.Name = "PanelMap"
        Me.PanelMap.Size = New System.Drawing.Size(500, 279)
        Me.PanelMap.TabIndex = 0
        '
        'PanelResize
        '
        Me.PanelResize.BackColor = System.Drawing.Color.Red
        Me.PanelResize.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.PanelResize.Location = New System.Drawing.Point(220, 143)
        Me.PanelResize.Name = "PanelResize"
        Me.PanelResize.Size = New System.Drawing.Size(40, 13)
        Me.PanelResize.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.PanelResize, "Resize")
        Me.PanelResize.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(360, 300)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ListBoxCourseLabels
        '
        Me.ListBoxCourseLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxCourseLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxCourseLabels.ItemHeight = 16
        Me.ListBoxCourseLabels.Location = New System.Drawing.Point(936, 130)
        Me.ListBoxCourseLabels.Name = "ListBoxCourseLabels"
        Me.ListBoxCourseLabels.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBoxCourseLabels.Size = New System.Drawing.Size(183, 260)
        Me.ListBoxCourseLabels.TabIndex = 2
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ButtonMenuDraw
        '
        Me.ButtonMenuDraw.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuDraw.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuDraw.Image = CType(resources.GetObject("ButtonMenuDraw.Image"), System.Drawing.Image)
        Me.ButtonMenuDraw.Location = New System.Drawing.Point(66, 3)
        Me.ButtonMenuDraw.Name = "ButtonMenuDraw"
        Me.ButtonMenuDraw.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuDraw.TabIndex = 83
        Me.ButtonMenuDraw.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuDraw, "Copy-Paste (Clipboard)")
        Me.ButtonMenuDraw.UseVisualStyleBackColor = False
        '
        'ButtonMenuFile
        '
        Me.ButtonMenuFile.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuFile.Image = CType(resources.GetObject("ButtonMenuFile.Image"), System.Drawing.Image)
        Me.ButtonMenuFile.Location = New System.Drawing.Point(2, 3)
        Me.ButtonMenuFile.Name = "ButtonMenuFile"
        Me.ButtonMenuFile.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuFile.TabIndex = 1
        Me.ButtonMenuFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuFile, "File:  open, save, print, etc." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "See user guide for many shor" & _
        "tcuts.")
        Me.ButtonMenuFile.UseVisualStyleBackColor = False
        '
        'ButtonMenuSetup
        '
        Me.ButtonMenuSetup.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuSetup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuSetup.Image = CType(resources.GetObject("ButtonMenuSetup.Image"), System.Drawing.Image)
        Me.ButtonMenuSetup.Location = New System.Drawing.Point(194, 3)
        Me.ButtonMenuSetup.Name = "ButtonMenuSetup"
        Me.ButtonMenuSetup.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuSetup.TabIndex = 55
        Me.ButtonMenuSetup.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuSetup, "OCR -Optical Character Recognition")
        Me.ButtonMenuSetup.UseVisualStyleBackColor = False
        '
        'ButtonMenuHelp
        '
        Me.ButtonMenuHelp.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuHelp.Image = CType(resources.GetObject("ButtonMenuHelp.Image"), System.Drawing.Image)
        Me.ButtonMenuHelp.Location = New System.Drawing.Point(130, 3)
        Me.ButtonMenuHelp.Name = "ButtonMenuHelp"
        Me.ButtonMenuHelp.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuHelp.TabIndex = 79
        Me.ButtonMenuHelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ButtonMenuHelp, "Image information")
        Me.ButtonMenuHelp.UseVisualStyleBackColor = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'LinkLabelHelp
        '
        Me.LinkLabelHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelHelp.AutoSize = True
        Me.LinkLabelHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelHelp.Location = New System.Drawing.Point(1086, 69)
        Me.LinkLabelHelp.Name = "LinkLabelHelp"
        Me.LinkLabelHelp.Size = New System.Drawing.Size(28, 14)
        Me.LinkLabelHelp.TabIndex = 17
        Me.LinkLabelHelp.TabStop = True
        Me.LinkLabelHelp.Text = "Help"
        '
        'ButtonEditLabels
        '
        Me.ButtonEditLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditLabels.Location = New System.Drawing.Point(936, 93)
        Me.ButtonEditLabels.Name = "ButtonEditLabels"
        Me.ButtonEditLabels.Size = New System.Drawing.Size(61, 23)
        Me.ButtonEditLabels.TabIndex = 15
        Me.ButtonEditLabels.Text = "Edit"
        Me.ButtonEditLabels.UseVisualStyleBackColor = True
        '
        'PanelMenu
        '
        Me.PanelMenu.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.PanelMenu.Controls.Add(Me.ButtonBack)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuDraw)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuFile)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuSetup)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuHelp)
        Me.PanelMenu.Location = New System.Drawing.Point(0, 0)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(1119, 66)
        Me.PanelMenu.TabIndex = 90
        '
        'ButtonBack
        '
        Me.ButtonBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonBack.Location = New System.Drawing.Point(936, 21)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(166, 24)
        Me.ButtonBack.TabIndex = 84
        Me.ButtonBack.Text = "Return to data entry window"
        '
        'ButtonLabelsMagnifier
        '
        Me.ButtonLabelsMagnifier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLabelsMagnifier.Image = CType(resources.GetObject("ButtonLabelsMagnifier.Image"), System.Drawing.Image)
        Me.ButtonLabelsMagnifier.Location = New System.Drawing.Point(1093, 90)
        Me.ButtonLabelsMagnifier.Name = "ButtonLabelsMagnifier"
        Me.ButtonLabelsMagnifier.Size = New System.Drawing.Size(26, 26)
        Me.ButtonLabelsMagnifier.TabIndex = 91
        Me.ButtonLabelsMagnifier.UseVisualStyleBackColor = True
        '
        'ContextMenuStripDraw
        '
        Me.ContextMenuStripDraw.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStripDraw.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShapesToolStripMenuItem, Me.LineToolStripMenuItem, Me.PathToolStripMenuItem, Me.TextToolStripMenuItem, Me.CurvedTextToolStripMenuItem, Me.ImageToolStripMenuItem, Me.HighlightToolStripMenuItem, Me.CutToolStripMenuItem, Me.EraseToolStripMenuItem, Me.ToolStripSeparator1, Me.UndoCutToolStripMenuItem})
        Me.ContextMenuStripDraw.Name = "ContextMenuStripDraw"
        Me.ContextMenuStripDraw.Size = New System.Drawing.Size(204, 270)
        '
        'ShapesToolStripMenuItem
        '
        Me.ShapesToolStripMenuItem.Name = "ShapesToolStripMenuItem"
        Me.ShapesToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.ShapesToolStripMenuItem.Text = "Rectangle, shapes"
        '
        'LineToolStripMenuItem
        '
        Me.LineToolStripMenuItem.Name = "LineToolStripMenuItem"
        Me.LineToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.LineToolStripMenuItem.Text = "Line"
        '
        'PathToolStripMenuItem
        '
        Me.PathToolStripMenuItem.Name = "PathToolStripMenuItem"
        Me.PathToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.PathToolStripMenuItem.Text = "Path"
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.TextToolStripMenuItem.Text = "Text"
        '
        'CurvedTextToolStripMenuItem
        '
        Me.CurvedTextToolStripMenuItem.Name = "CurvedTextToolStripMenuItem"
        Me.CurvedTextToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.CurvedTextToolStripMenuItem.Text = "Curved text"
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.ImageToolStripMenuItem.Text = "Image"
        '
        'HighlightToolStripMenuItem
        '
        Me.HighlightToolStripMenuItem.Name = "HighlightToolStripMenuItem"
        Me.HighlightToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.HighlightToolStripMenuItem.Text = "Highlight"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.CutToolStripMenuItem.Text = "Cut (and move)"
        '
        'EraseToolStripMenuItem
        '
        Me.EraseToolStripMenuItem.Name = "EraseToolStripMenuItem"
        Me.EraseToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.EraseToolStripMenuItem.Text = "Erase"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(200, 6)
        '
        'UndoCutToolStripMenuItem
        '
        Me.UndoCutToolStripMenuItem.Name = "UndoCutToolStripMenuItem"
        Me.UndoCutToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.UndoCutToolStripMenuItem.Text = "Undo cut(s)"
        '
        'ImageListCursors
        '
        Me.ImageListCursors.ImageStream = CType(resources.GetObject("ImageListCursors.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListCursors.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListCursors.Images.SetKeyName(0, "Pickcolor.bmp")
        Me.ImageListCursors.Images.SetKeyName(1, "flooding.bmp")
        Me.ImageListCursors.Images.SetKeyName(2, "pencilcursor.bmp")
        Me.ImageListCursors.Images.SetKeyName(3, "cursorpath.bmp")
        Me.ImageListCursors.Images.SetKeyName(4, "hand.bmp")
        Me.ImageListCursors.Images.SetKeyName(5, "eraser3.png")
        '
        'ContextMenuStripFile
        '
        Me.ContextMenuStripFile.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStripFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveMapimageToolStripMenuItem, Me.SaveCourseLabelListToolStripMenuItem, Me.SaveDataToolStripMenuItem, Me.ToolStripSeparator2, Me.PrintMapImageToolStripMenuItem, Me.ToolStripSeparator3, Me.CloseToolStripMenuItem})
        Me.ContextMenuStripFile.Name = "ContextMenuStripFile"
        Me.ContextMenuStripFile.Size = New System.Drawing.Size(234, 168)
        '
        'SaveMapimageToolStripMenuItem
        '
        Me.SaveMapimageToolStripMenuItem.Name = "SaveMapimageToolStripMenuItem"
        Me.SaveMapimageToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.SaveMapimageToolStripMenuItem.Text = "Save map as image..."
        '
        'SaveCourseLabelListToolStripMenuItem
        '
        Me.SaveCourseLabelListToolStripMenuItem.Name = "SaveCourseLabelListToolStripMenuItem"
        Me.SaveCourseLabelListToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.SaveCourseLabelListToolStripMenuItem.Text = "Save course label list..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(230, 6)
        '
        'PrintMapImageToolStripMenuItem
        '
        Me.PrintMapImageToolStripMenuItem.Name = "PrintMapImageToolStripMenuItem"
        Me.PrintMapImageToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.PrintMapImageToolStripMenuItem.Text = "Print map image..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(230, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ButtonCopy
        '
        Me.ButtonCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCopy.Enabled = False
        Me.ButtonCopy.Location = New System.Drawing.Point(1015, 93)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(61, 23)
        Me.ButtonCopy.TabIndex = 92
        Me.ButtonCopy.Text = "Copy"
        Me.ButtonCopy.UseVisualStyleBackColor = True
        '
        'LabelCourseLabels
        '
        Me.LabelCourseLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCourseLabels.AutoSize = True
        Me.LabelCourseLabels.Location = New System.Drawing.Point(938, 77)
        Me.LabelCourseLabels.Name = "LabelCourseLabels"
        Me.LabelCourseLabels.Size = New System.Drawing.Size(70, 13)
        Me.LabelCourseLabels.TabIndex = 93
        Me.LabelCourseLabels.Text = "Course labels"
        '
        'SaveDataToolStripMenuItem
        '
        Me.SaveDataToolStripMenuItem.Name = "SaveDataToolStripMenuItem"
        Me.SaveDataToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.SaveDataToolStripMenuItem.Text = "Save map data as ..."
        '
        'FormImage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1126, 576)
        Me.Controls.Add(Me.LabelCourseLabels)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.ButtonLabelsMagnifier)
        Me.Controls.Add(Me.PanelMenu)
        Me.Controls.Add(Me.ListBoxCourseLabels)
        Me.Controls.Add(Me.ButtonEditLabels)
        Me.Controls.Add(Me.PanelMap)
        Me.Controls.Add(Me.LinkLabelHelp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImage"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Daldanor Mapdraw (Map Edit)"
        Me.PanelMap.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMenu.ResumeLayout(False)
        Me.ContextMenuStripDraw.ResumeLayout(False)
        Me.ContextMenuStripFile.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "Etc"

    Private Sub FormImage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancelling the user's close keeps this form instance alive, so closing only returns to the
        ' data entry window; a close by Windows or the application goes on.
        If e.CloseReason = CloseReason.UserClosing Then
            returntodatawindow()
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Fits the form to the primary screen's working area, sizes the picture box to w by h, shows a
    ''' thumbnail of bmp in it, and fills the course label list from arr_sections. Any step that
    ''' throws stops the rest, and a message names the last row letter reached.
    ''' </summary>
    Private Sub FormImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The maximum size lets the user widen the form by 100 pixels at most, but never make it
        ' taller.
        Dim maxsize As New Size()

        Dim callbackData As IntPtr

        ' The row letter records the last step reached and is shown in the error message to locate
        ' a failure.
        Dim row As String = "A"
        Try
            Application.DoEvents()

            Me.Left = 8
            Me.Top = 8

            row = "B"
            ' The picture box gets the same w by h size as the thumbnail below, so the image fills
            ' it exactly.
            PictureBox1.Width = w
            PictureBox1.Height = h

            Dim cr, hr As Integer
            ' The 8 subtracted here matches the form's 8 pixel left and top offset.
            cr = Screen.PrimaryScreen.WorkingArea.Width - 8
            hr = Screen.PrimaryScreen.WorkingArea.Height - 8

            row = "C"
            ' Below 880 px the list is hidden and the panel fills the width, e.g. a 800 px working
            ' area gives cr 792 and a panel 762 wide.
            If cr < 880 Then
                PanelMap.Width = cr - 30
                ListBoxCourseLabels.Visible = False
            Else
                PanelMap.Width = 830
                ListBoxCourseLabels.Visible = True
            End If


            row = "D"
            ' A 1040 pixel working area gives hr 1032 and a panel 920 high.
            PanelMap.Height = hr - 112
            ' With the menu panel 66 high, the map panel starts at 78.
            PanelMap.Top = PanelMenu.Height + 12

            row = "E"
            ListBoxCourseLabels.Height = PanelMap.Height - 40

            LabelCourseLabels.Top = PanelMap.Top
            LinkLabelHelp.Top = PanelMap.Top
            ButtonEditLabels.Top = PanelMap.Top + 18
            ButtonCopy.Top = PanelMap.Top + 18
            ButtonLabelsMagnifier.Top = PanelMap.Top + 18


            row = "F"
            ' The list width is counted even when hidden: 0 + 830 + 8 + 183 + 24 = 1045.
            Me.Width = PanelMap.Left + PanelMap.Width + 8 + ListBoxCourseLabels.Width + 24
            ' The height comes from the full screen bounds, not the working area, so it can run
            ' under the taskbar.
            Me.Height = Screen.PrimaryScreen.Bounds.Height - 60

            maxsize.Width = Me.Width + 100
            maxsize.Height = Me.Height
            Me.MaximumSize = maxsize

            ' GetThumbnailImage returns a new image at w by h, and bmp itself is left unchanged.
            PictureBox1.Image = bmp.GetThumbnailImage(w, h, Nothing, callbackData)

            row = "G"
            ' Rows run from 0 through toprecord inclusive, and rows with an empty first column are
            ' skipped. A row of "3" and "Start" appears as "3. Start".
            For i As Integer = 0 To toprecord
                If Not arr_sections(i, 0) = "" Then
                    ListBoxCourseLabels.Items.Add(arr_sections(i, 0) & ". " & arr_sections(i, 1))
                End If
            Next

            row = "H"
            Application.DoEvents()
            ' This replaces the red colour set in the designer.
            frmImage.PanelResize.BackColor = Color.White
            pts = PanelMenu.PointToScreen(New Point(0, 0))
            ' With list height set to panel height minus 40, this puts the list top 40 below the
            ' panel top and aligns their bottoms.
            ListBoxCourseLabels.Top = PanelMap.Top + PanelMap.Height - ListBoxCourseLabels.Height

            ' Graphics from CreateGraphics draw straight onto the control and are not kept, so the
            ' next Paint event covers them.
            gpb = PictureBox1.CreateGraphics()
            gpb.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        Catch ex As Exception
            MessageBox.Show("Error.  Try again. " + row + ex.Message, "Error55", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "Print"
    ''' <summary>
    ''' The dialog allows only whole-document printing to a printer, and nothing prints unless the
    ''' user presses OK.
    ''' </summary>
    Private Sub printimage() Handles PrintMapImageToolStripMenuItem.Click

        Try

            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowPrintToFile = False
            PrintDialog1.AllowSelection = False
            PrintDialog1.AllowSomePages = False
            ' Setting this before each showing makes the dialog open at one copy every time.
            PrintDocument1.PrinterSettings.Copies = 1

            If PrintDialog1.ShowDialog = DialogResult.OK Then
                PrintDocument1.Print()

            End If

        Catch ex As Exception
            MessageBox.Show("Error printing the map image.  " & vbCrLf & ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region


End Class
