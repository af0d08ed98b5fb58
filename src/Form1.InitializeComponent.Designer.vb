Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelCurve = New System.Windows.Forms.Label()
        Me.TextBoxData = New System.Windows.Forms.TextBox()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ButtonClearRow = New System.Windows.Forms.Button()
        Me.ButtonClearAll = New System.Windows.Forms.Button()
        Me.ButtonAdd10Rows = New System.Windows.Forms.Button()
        Me.ButtonDeleteRow = New System.Windows.Forms.Button()
        Me.ButtonInsertRow = New System.Windows.Forms.Button()
        Me.ContextMenuNS = New System.Windows.Forms.ContextMenu()
        Me.MenuItemNS_N = New System.Windows.Forms.MenuItem()
        Me.MenuItemNS_S = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItemNS_E = New System.Windows.Forms.MenuItem()
        Me.MenuItemNS_W = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MenuItemNS_Plus = New System.Windows.Forms.MenuItem()
        Me.MenuItemNS_Minus = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItemNS_Cancel = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItemClearrow = New System.Windows.Forms.MenuItem()
        Me.MenuItemInsertRow = New System.Windows.Forms.MenuItem()
        Me.MenuItemDeleteRow = New System.Windows.Forms.MenuItem()
        Me.ContextMenuWE = New System.Windows.Forms.ContextMenu()
        Me.MenuItemWE_W = New System.Windows.Forms.MenuItem()
        Me.MenuItemWE_E = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItemWE_Cancel = New System.Windows.Forms.MenuItem()
        Me.ContextMenuLR = New System.Windows.Forms.ContextMenu()
        Me.MenuItemLR_L = New System.Windows.Forms.MenuItem()
        Me.MenuItemLR_R = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItemLR_Cancel = New System.Windows.Forms.MenuItem()
        Me.ContextMenuColor = New System.Windows.Forms.ContextMenu()
        Me.MenuItemClrRed = New System.Windows.Forms.MenuItem()
        Me.MenuItemClrBlue = New System.Windows.Forms.MenuItem()
        Me.MenuItemClrGreen = New System.Windows.Forms.MenuItem()
        Me.MenuItemClrDotted = New System.Windows.Forms.MenuItem()
        Me.MenuItemClrDashed = New System.Windows.Forms.MenuItem()
        Me.MenuItemClrInvisible = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItemClrCancel = New System.Windows.Forms.MenuItem()
        Me.ContextMenuTag = New System.Windows.Forms.ContextMenu()
        Me.MenuItemTag_POB = New System.Windows.Forms.MenuItem()
        Me.MenuItemTag_Close = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItemTag_PGN = New System.Windows.Forms.MenuItem()
        Me.MenuItemPtag = New System.Windows.Forms.MenuItem()
        Me.MenuItemGtag = New System.Windows.Forms.MenuItem()
        Me.MenuItemNtag = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItemTag_Cancel = New System.Windows.Forms.MenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ContextMenuRows = New System.Windows.Forms.ContextMenu()
        Me.MenuItemContextMenuClearRow = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItemContextMenuInsertRow = New System.Windows.Forms.MenuItem()
        Me.MenuItemContextMenuDeleteRow = New System.Windows.Forms.MenuItem()
        Me.TextBoxInfo = New System.Windows.Forms.TextBox()
        Me.TextBoxUtility = New System.Windows.Forms.TextBox()
        Me.CheckBoxAzimuth = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TextBoxError = New System.Windows.Forms.TextBox()
        Me.ComboBoxMetrics = New System.Windows.Forms.ComboBox()
        Me.LabelMetrics = New System.Windows.Forms.Label()
        Me.ContextMenuUtility = New System.Windows.Forms.ContextMenu()
        Me.MenuItemUtility = New System.Windows.Forms.MenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxRef = New System.Windows.Forms.ComboBox()
        Me.ComboBoxLabels = New System.Windows.Forms.ComboBox()
        Me.ButtonRealize2 = New System.Windows.Forms.Button()
        Me.LabelExample = New System.Windows.Forms.Label()
        Me.CheckBoxLabelsInsideOutside = New System.Windows.Forms.CheckBox()
        Me.LabelCourseLabels = New System.Windows.Forms.Label()
        Me.CheckBoxShowScale = New System.Windows.Forms.CheckBox()
        Me.CheckBoxShowAcres = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPromptScale = New System.Windows.Forms.CheckBox()
        Me.CheckBoxThickLines = New System.Windows.Forms.CheckBox()
        Me.ButtonRedraw = New System.Windows.Forms.Button()
        Me.LabelRecordNr = New System.Windows.Forms.Label()
        Me.LabelReminder = New System.Windows.Forms.Label()
        Me.LabelRotation = New System.Windows.Forms.Label()
        Me.TextBoxRotation = New System.Windows.Forms.TextBox()
        Me.LabelDescription = New System.Windows.Forms.Label()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.ButtonRealize = New System.Windows.Forms.Button()
        Me.LabelError = New System.Windows.Forms.Label()
        Me.ContextMenuFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenMapdrawDataFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenExistingMapImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveMapData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuCreatebackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuOpenBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemBeforeLastBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecentFile1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentFile2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentFile3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentFile4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ValidateAllEntries = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuHelp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFAQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemDaldanor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sample1ToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sample2ToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sample3ToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sample4ToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistrationToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuCalc = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CalcAcresPerimeterGapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculateCoordinatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcArcLengthgivenChord = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcArcLengthgivenCentralAngle = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcChord = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcAnglefromArcDistance = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcAnglefromChord = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalculateCounterangle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertDecAngle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertAzimuth2NS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertNS2Azimuth = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.ButtonDemo = New System.Windows.Forms.Button()
        Me.ButtonMenuEdit = New System.Windows.Forms.Button()
        Me.ButtonMenuSetup = New System.Windows.Forms.Button()
        Me.ButtonMenuHelp = New System.Windows.Forms.Button()
        Me.ButtonMenuFile = New System.Windows.Forms.Button()
        Me.ButtonMenuCalc = New System.Windows.Forms.Button()
        Me.ButtonMenuMap = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.InvisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshmapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinishmapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripMap = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FinalizeTheMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalculateAcresPerimeterGapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateBalancedMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ValidateAllEntriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GlobalConversionVarasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlobalConversionChainsLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GlobalConversionPerchesRodsPolesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelTrademark = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBoxLargePage = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuFile.SuspendLayout()
        Me.ContextMenuEdit.SuspendLayout()
        Me.ContextMenuHelp.SuspendLayout()
        Me.ContextMenuCalc.SuspendLayout()
        Me.PanelMenu.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStripMap.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LabelCurve)
        Me.Panel1.Controls.Add(Me.TextBoxData)
        Me.Panel1.Controls.Add(Me.VScrollBar1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(2, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(488, 224)
        Me.Panel1.TabIndex = 0
        '
        'LabelCurve
        '
        Me.LabelCurve.BackColor = System.Drawing.Color.Silver
        Me.LabelCurve.Location = New System.Drawing.Point(298, -1)
        Me.LabelCurve.Name = "LabelCurve"
        Me.LabelCurve.Size = New System.Drawing.Size(106, 16)
        Me.LabelCurve.TabIndex = 21
        Me.LabelCurve.Text = "Curve data"
        Me.LabelCurve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxData
        '
        Me.TextBoxData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxData.Location = New System.Drawing.Point(240, 128)
        Me.TextBoxData.Name = "TextBoxData"
        Me.TextBoxData.Size = New System.Drawing.Size(88, 20)
        Me.TextBoxData.TabIndex = 20
        Me.TextBoxData.Text = "TextBoxData"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(472, 32)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 190)
        Me.VScrollBar1.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(424, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 16)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Label10"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(376, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 50)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Label9"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label9, "Left / Right")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(336, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 50)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Label8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Radius is required" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for curves")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(296, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 50)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Label7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Leave Chord blank " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "if Distance is entered")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(248, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Label6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(200, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 32)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Label5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(160, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(112, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(56, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 32)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonClearRow)
        Me.Panel2.Controls.Add(Me.ButtonClearAll)
        Me.Panel2.Controls.Add(Me.ButtonAdd10Rows)
        Me.Panel2.Controls.Add(Me.ButtonDeleteRow)
        Me.Panel2.Controls.Add(Me.ButtonInsertRow)
        Me.Panel2.Location = New System.Drawing.Point(8, 304)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(532, 45)
        Me.Panel2.TabIndex = 13
        '
        'ButtonClearRow
        '
        Me.ButtonClearRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonClearRow.Location = New System.Drawing.Point(284, 8)
        Me.ButtonClearRow.Name = "ButtonClearRow"
        Me.ButtonClearRow.Size = New System.Drawing.Size(72, 20)
        Me.ButtonClearRow.TabIndex = 19
        Me.ButtonClearRow.Text = "Clear row"
        '
        'ButtonClearAll
        '
        Me.ButtonClearAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonClearAll.Location = New System.Drawing.Point(366, 8)
        Me.ButtonClearAll.Name = "ButtonClearAll"
        Me.ButtonClearAll.Size = New System.Drawing.Size(80, 20)
        Me.ButtonClearAll.TabIndex = 17
        Me.ButtonClearAll.TabStop = False
        Me.ButtonClearAll.Text = "Clear all"
        '
        'ButtonAdd10Rows
        '
        Me.ButtonAdd10Rows.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAdd10Rows.Location = New System.Drawing.Point(188, 8)
        Me.ButtonAdd10Rows.Name = "ButtonAdd10Rows"
        Me.ButtonAdd10Rows.Size = New System.Drawing.Size(86, 20)
        Me.ButtonAdd10Rows.TabIndex = 16
        Me.ButtonAdd10Rows.TabStop = False
        Me.ButtonAdd10Rows.Text = "Add 10 rows"
        '
        'ButtonDeleteRow
        '
        Me.ButtonDeleteRow.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonDeleteRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDeleteRow.Location = New System.Drawing.Point(94, 8)
        Me.ButtonDeleteRow.Name = "ButtonDeleteRow"
        Me.ButtonDeleteRow.Size = New System.Drawing.Size(86, 20)
        Me.ButtonDeleteRow.TabIndex = 14
        Me.ButtonDeleteRow.TabStop = False
        Me.ButtonDeleteRow.Text = "Delete row"
        Me.ButtonDeleteRow.UseVisualStyleBackColor = False
        '
        'ButtonInsertRow
        '
        Me.ButtonInsertRow.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonInsertRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonInsertRow.Location = New System.Drawing.Point(0, 8)
        Me.ButtonInsertRow.Name = "ButtonInsertRow"
        Me.ButtonInsertRow.Size = New System.Drawing.Size(86, 20)
        Me.ButtonInsertRow.TabIndex = 13
        Me.ButtonInsertRow.TabStop = False
        Me.ButtonInsertRow.Text = "Insert a row"
        Me.ButtonInsertRow.UseVisualStyleBackColor = False
        '
        'ContextMenuNS
        '
        Me.ContextMenuNS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemNS_N, Me.MenuItemNS_S, Me.MenuItem7, Me.MenuItemNS_E, Me.MenuItemNS_W, Me.MenuItem8, Me.MenuItemNS_Plus, Me.MenuItemNS_Minus, Me.MenuItem1, Me.MenuItemNS_Cancel, Me.MenuItem19, Me.MenuItem18, Me.MenuItemClearrow, Me.MenuItemInsertRow, Me.MenuItemDeleteRow})
        '
        'MenuItemNS_N
        '
        Me.MenuItemNS_N.Index = 0
        Me.MenuItemNS_N.Text = "North"
        '
        'MenuItemNS_S
        '
        Me.MenuItemNS_S.Index = 1
        Me.MenuItemNS_S.Text = "South"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'MenuItemNS_E
        '
        Me.MenuItemNS_E.Index = 3
        Me.MenuItemNS_E.Text = "East"
        '
        'MenuItemNS_W
        '
        Me.MenuItemNS_W.Index = 4
        Me.MenuItemNS_W.Text = "West"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.Text = "-"
        '
        'MenuItemNS_Plus
        '
        Me.MenuItemNS_Plus.Index = 6
        Me.MenuItemNS_Plus.Text = "+ (Plus)"
        '
        'MenuItemNS_Minus
        '
        Me.MenuItemNS_Minus.Index = 7
        Me.MenuItemNS_Minus.Text = " -  (Minus)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Text = "-"
        '
        'MenuItemNS_Cancel
        '
        Me.MenuItemNS_Cancel.Index = 9
        Me.MenuItemNS_Cancel.Text = "Cancel Entry"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 10
        Me.MenuItem19.Text = "-"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 11
        Me.MenuItem18.Text = "-"
        '
        'MenuItemClearrow
        '
        Me.MenuItemClearrow.Index = 12
        Me.MenuItemClearrow.Text = "Clear Row"
        '
        'MenuItemInsertRow
        '
        Me.MenuItemInsertRow.Index = 13
        Me.MenuItemInsertRow.Text = "Insert Row"
        '
        'MenuItemDeleteRow
        '
        Me.MenuItemDeleteRow.Index = 14
        Me.MenuItemDeleteRow.Text = "Delete Row"
        '
        'ContextMenuWE
        '
        Me.ContextMenuWE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemWE_W, Me.MenuItemWE_E, Me.MenuItem2, Me.MenuItemWE_Cancel})
        '
        'MenuItemWE_W
        '
        Me.MenuItemWE_W.Index = 0
        Me.MenuItemWE_W.Text = "West"
        '
        'MenuItemWE_E
        '
        Me.MenuItemWE_E.Index = 1
        Me.MenuItemWE_E.Text = "East"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'MenuItemWE_Cancel
        '
        Me.MenuItemWE_Cancel.Index = 3
        Me.MenuItemWE_Cancel.Text = "Cancel Entry"
        '
        'ContextMenuLR
        '
        Me.ContextMenuLR.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemLR_L, Me.MenuItemLR_R, Me.MenuItem6, Me.MenuItemLR_Cancel})
        '
        'MenuItemLR_L
        '
        Me.MenuItemLR_L.Index = 0
        Me.MenuItemLR_L.Text = "Left Curve"
        '
        'MenuItemLR_R
        '
        Me.MenuItemLR_R.Index = 1
        Me.MenuItemLR_R.Text = "Right Curve"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'MenuItemLR_Cancel
        '
        Me.MenuItemLR_Cancel.Index = 3
        Me.MenuItemLR_Cancel.Text = "Cancel Entry"
        '
        'ContextMenuColor
        '
        Me.ContextMenuColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemClrRed, Me.MenuItemClrBlue, Me.MenuItemClrGreen, Me.MenuItemClrDotted, Me.MenuItemClrDashed, Me.MenuItemClrInvisible, Me.MenuItem4, Me.MenuItemClrCancel})
        '
        'MenuItemClrRed
        '
        Me.MenuItemClrRed.Index = 0
        Me.MenuItemClrRed.Text = "Red"
        '
        'MenuItemClrBlue
        '
        Me.MenuItemClrBlue.Index = 1
        Me.MenuItemClrBlue.Text = "Blue"
        '
        'MenuItemClrGreen
        '
        Me.MenuItemClrGreen.Index = 2
        Me.MenuItemClrGreen.Text = "Green"
        '
        'MenuItemClrDotted
        '
        Me.MenuItemClrDotted.Index = 3
        Me.MenuItemClrDotted.Text = "Dotted"
        '
        'MenuItemClrDashed
        '
        Me.MenuItemClrDashed.Index = 4
        Me.MenuItemClrDashed.Text = "Dashed"
        '
        'MenuItemClrInvisible
        '
        Me.MenuItemClrInvisible.Index = 5
        Me.MenuItemClrInvisible.Text = "Invisible"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "-"
        '
        'MenuItemClrCancel
        '
        Me.MenuItemClrCancel.Index = 7
        Me.MenuItemClrCancel.Text = "Cancel Entry"
        '
        'ContextMenuTag
        '
        Me.ContextMenuTag.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemTag_POB, Me.MenuItemTag_Close, Me.MenuItem5, Me.MenuItemTag_PGN, Me.MenuItem11, Me.MenuItemTag_Cancel})
        '
        'MenuItemTag_POB
        '
        Me.MenuItemTag_POB.Index = 0
        Me.MenuItemTag_POB.Text = "Point of Beginning - POB   (B)"
        '
        'MenuItemTag_Close
        '
        Me.MenuItemTag_Close.Index = 1
        Me.MenuItemTag_Close.Text = "Back to POB - Close          (C)"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "-"
        '
        'MenuItemTag_PGN
        '
        Me.MenuItemTag_PGN.Index = 3
        Me.MenuItemTag_PGN.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemPtag, Me.MenuItemGtag, Me.MenuItemNtag})
        Me.MenuItemTag_PGN.Text = "Special Tags (PGN)"
        '
        'MenuItemPtag
        '
        Me.MenuItemPtag.Index = 0
        Me.MenuItemPtag.Text = "P Tag  (Set Point)"
        '
        'MenuItemGtag
        '
        Me.MenuItemGtag.Index = 1
        Me.MenuItemGtag.Text = "G Tag  (Go To)"
        '
        'MenuItemNtag
        '
        Me.MenuItemNtag.Index = 2
        Me.MenuItemNtag.Text = "N Tag  (New Start)"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 4
        Me.MenuItem11.Text = "-"
        '
        'MenuItemTag_Cancel
        '
        Me.MenuItemTag_Cancel.Index = 5
        Me.MenuItemTag_Cancel.Text = "Cancel Entry"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(504, 72)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(360, 360)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuRows
        '
        Me.ContextMenuRows.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemContextMenuClearRow, Me.MenuItem3, Me.MenuItemContextMenuInsertRow, Me.MenuItemContextMenuDeleteRow})
        '
        'MenuItemContextMenuClearRow
        '
        Me.MenuItemContextMenuClearRow.Index = 0
        Me.MenuItemContextMenuClearRow.Text = "Clear Row"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'MenuItemContextMenuInsertRow
        '
        Me.MenuItemContextMenuInsertRow.Index = 2
        Me.MenuItemContextMenuInsertRow.Text = "Insert Row"
        '
        'MenuItemContextMenuDeleteRow
        '
        Me.MenuItemContextMenuDeleteRow.Index = 3
        Me.MenuItemContextMenuDeleteRow.Text = "Delete Row"
        '
        'TextBoxInfo
        '
        Me.TextBoxInfo.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInfo.ForeColor = System.Drawing.Color.Black
        Me.TextBoxInfo.Location = New System.Drawing.Point(4, 139)
        Me.TextBoxInfo.MaximumSize = New System.Drawing.Size(450, 100)
        Me.TextBoxInfo.Multiline = True
        Me.TextBoxInfo.Name = "TextBoxInfo"
        Me.TextBoxInfo.ReadOnly = True
        Me.TextBoxInfo.Size = New System.Drawing.Size(450, 72)
        Me.TextBoxInfo.TabIndex = 24
        Me.TextBoxInfo.TabStop = False
        '
        'TextBoxUtility
        '
        Me.TextBoxUtility.Location = New System.Drawing.Point(324, 355)
        Me.TextBoxUtility.Name = "TextBoxUtility"
        Me.TextBoxUtility.Size = New System.Drawing.Size(83, 20)
        Me.TextBoxUtility.TabIndex = 25
        Me.TextBoxUtility.Text = "Utility"
        '
        'CheckBoxAzimuth
        '
        Me.CheckBoxAzimuth.Location = New System.Drawing.Point(219, 18)
        Me.CheckBoxAzimuth.Name = "CheckBoxAzimuth"
        Me.CheckBoxAzimuth.Size = New System.Drawing.Size(112, 24)
        Me.CheckBoxAzimuth.TabIndex = 34
        Me.CheckBoxAzimuth.TabStop = False
        Me.CheckBoxAzimuth.Text = "Azimuth method"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "north.jpg")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'TextBoxError
        '
        Me.TextBoxError.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxError.Location = New System.Drawing.Point(348, 56)
        Me.TextBoxError.Name = "TextBoxError"
        Me.TextBoxError.Size = New System.Drawing.Size(64, 13)
        Me.TextBoxError.TabIndex = 48
        '
        'ComboBoxMetrics
        '
        Me.ComboBoxMetrics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMetrics.Location = New System.Drawing.Point(8, 19)
        Me.ComboBoxMetrics.Name = "ComboBoxMetrics"
        Me.ComboBoxMetrics.Size = New System.Drawing.Size(96, 21)
        Me.ComboBoxMetrics.TabIndex = 49
        Me.ComboBoxMetrics.TabStop = False
        '
        'LabelMetrics
        '
        Me.LabelMetrics.Location = New System.Drawing.Point(6, 3)
        Me.LabelMetrics.Name = "LabelMetrics"
        Me.LabelMetrics.Size = New System.Drawing.Size(96, 16)
        Me.LabelMetrics.TabIndex = 50
        Me.LabelMetrics.Text = "Standard"
        '
        'ContextMenuUtility
        '
        Me.ContextMenuUtility.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemUtility})
        '
        'MenuItemUtility
        '
        Me.MenuItemUtility.Index = 0
        Me.MenuItemUtility.Text = "Utility"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxLargePage)
        Me.GroupBox1.Controls.Add(Me.ComboBoxRef)
        Me.GroupBox1.Controls.Add(Me.ComboBoxLabels)
        Me.GroupBox1.Controls.Add(Me.ButtonRealize2)
        Me.GroupBox1.Controls.Add(Me.LabelExample)
        Me.GroupBox1.Controls.Add(Me.CheckBoxLabelsInsideOutside)
        Me.GroupBox1.Controls.Add(Me.LabelCourseLabels)
        Me.GroupBox1.Controls.Add(Me.CheckBoxShowScale)
        Me.GroupBox1.Controls.Add(Me.CheckBoxShowAcres)
        Me.GroupBox1.Controls.Add(Me.CheckBoxPromptScale)
        Me.GroupBox1.Controls.Add(Me.CheckBoxThickLines)
        Me.GroupBox1.Location = New System.Drawing.Point(488, 474)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 157)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Map"
        '
        'ComboBoxRef
        '
        Me.ComboBoxRef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRef.FormattingEnabled = True
        Me.ComboBoxRef.Location = New System.Drawing.Point(141, 83)
        Me.ComboBoxRef.Name = "ComboBoxRef"
        Me.ComboBoxRef.Size = New System.Drawing.Size(192, 23)
        Me.ComboBoxRef.TabIndex = 71
        '
        'ComboBoxLabels
        '
        Me.ComboBoxLabels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxLabels.FormattingEnabled = True
        Me.ComboBoxLabels.Location = New System.Drawing.Point(141, 31)
        Me.ComboBoxLabels.Name = "ComboBoxLabels"
        Me.ComboBoxLabels.Size = New System.Drawing.Size(192, 23)
        Me.ComboBoxLabels.TabIndex = 70
        '
        'ButtonRealize2
        '
        Me.ButtonRealize2.Enabled = False
        Me.ButtonRealize2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRealize2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRealize2.Location = New System.Drawing.Point(12, 113)
        Me.ButtonRealize2.Name = "ButtonRealize2"
        Me.ButtonRealize2.Size = New System.Drawing.Size(115, 29)
        Me.ButtonRealize2.TabIndex = 68
        Me.ButtonRealize2.TabStop = False
        Me.ButtonRealize2.Text = "Finalize map (F12)"
        '
        'LabelExample
        '
        Me.LabelExample.AutoSize = True
        Me.LabelExample.Location = New System.Drawing.Point(138, 59)
        Me.LabelExample.Name = "LabelExample"
        Me.LabelExample.Size = New System.Drawing.Size(93, 13)
        Me.LabelExample.TabIndex = 62
        Me.LabelExample.Text = "Example: xxxxxxxx"
        '
        'CheckBoxLabelsInsideOutside
        '
        Me.CheckBoxLabelsInsideOutside.AutoSize = True
        Me.CheckBoxLabelsInsideOutside.Location = New System.Drawing.Point(12, 92)
        Me.CheckBoxLabelsInsideOutside.Name = "CheckBoxLabelsInsideOutside"
        Me.CheckBoxLabelsInsideOutside.Size = New System.Drawing.Size(122, 17)
        Me.CheckBoxLabelsInsideOutside.TabIndex = 61
        Me.CheckBoxLabelsInsideOutside.Text = "Labels opposite side"
        Me.CheckBoxLabelsInsideOutside.UseVisualStyleBackColor = True
        '
        'LabelCourseLabels
        '
        Me.LabelCourseLabels.Location = New System.Drawing.Point(138, 12)
        Me.LabelCourseLabels.Name = "LabelCourseLabels"
        Me.LabelCourseLabels.Size = New System.Drawing.Size(144, 16)
        Me.LabelCourseLabels.TabIndex = 57
        Me.LabelCourseLabels.Text = "Course labels:"
        '
        'CheckBoxShowScale
        '
        Me.CheckBoxShowScale.Location = New System.Drawing.Point(12, 56)
        Me.CheckBoxShowScale.Name = "CheckBoxShowScale"
        Me.CheckBoxShowScale.Size = New System.Drawing.Size(112, 16)
        Me.CheckBoxShowScale.TabIndex = 49
        Me.CheckBoxShowScale.TabStop = False
        Me.CheckBoxShowScale.Text = "Show scale"
        '
        'CheckBoxShowAcres
        '
        Me.CheckBoxShowAcres.Location = New System.Drawing.Point(12, 38)
        Me.CheckBoxShowAcres.Name = "CheckBoxShowAcres"
        Me.CheckBoxShowAcres.Size = New System.Drawing.Size(104, 16)
        Me.CheckBoxShowAcres.TabIndex = 48
        Me.CheckBoxShowAcres.TabStop = False
        Me.CheckBoxShowAcres.Text = "Show acres"
        '
        'CheckBoxPromptScale
        '
        Me.CheckBoxPromptScale.Location = New System.Drawing.Point(12, 16)
        Me.CheckBoxPromptScale.Name = "CheckBoxPromptScale"
        Me.CheckBoxPromptScale.Size = New System.Drawing.Size(120, 24)
        Me.CheckBoxPromptScale.TabIndex = 38
        Me.CheckBoxPromptScale.TabStop = False
        Me.CheckBoxPromptScale.Text = "Prompt for scale"
        '
        'CheckBoxThickLines
        '
        Me.CheckBoxThickLines.Location = New System.Drawing.Point(12, 74)
        Me.CheckBoxThickLines.Name = "CheckBoxThickLines"
        Me.CheckBoxThickLines.Size = New System.Drawing.Size(128, 16)
        Me.CheckBoxThickLines.TabIndex = 37
        Me.CheckBoxThickLines.TabStop = False
        Me.CheckBoxThickLines.Text = "Thicker lines"
        '
        'ButtonRedraw
        '
        Me.ButtonRedraw.Enabled = False
        Me.ButtonRedraw.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRedraw.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonRedraw.Location = New System.Drawing.Point(504, 95)
        Me.ButtonRedraw.Name = "ButtonRedraw"
        Me.ButtonRedraw.Size = New System.Drawing.Size(157, 23)
        Me.ButtonRedraw.TabIndex = 58
        Me.ButtonRedraw.TabStop = False
        Me.ButtonRedraw.Text = "Refresh map (F11)"
        '
        'LabelRecordNr
        '
        Me.LabelRecordNr.BackColor = System.Drawing.Color.LightBlue
        Me.LabelRecordNr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelRecordNr.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelRecordNr.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelRecordNr.Location = New System.Drawing.Point(870, 73)
        Me.LabelRecordNr.Name = "LabelRecordNr"
        Me.LabelRecordNr.Size = New System.Drawing.Size(120, 16)
        Me.LabelRecordNr.TabIndex = 60
        Me.LabelRecordNr.Text = "Map data"
        Me.LabelRecordNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelReminder
        '
        Me.LabelReminder.AutoSize = True
        Me.LabelReminder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelReminder.Location = New System.Drawing.Point(8, 629)
        Me.LabelReminder.Name = "LabelReminder"
        Me.LabelReminder.Size = New System.Drawing.Size(0, 13)
        Me.LabelReminder.TabIndex = 64
        '
        'LabelRotation
        '
        Me.LabelRotation.Location = New System.Drawing.Point(119, 3)
        Me.LabelRotation.Name = "LabelRotation"
        Me.LabelRotation.Size = New System.Drawing.Size(80, 16)
        Me.LabelRotation.TabIndex = 66
        Me.LabelRotation.Text = "Tilt/Rotation"
        '
        'TextBoxRotation
        '
        Me.TextBoxRotation.Location = New System.Drawing.Point(122, 22)
        Me.TextBoxRotation.Name = "TextBoxRotation"
        Me.TextBoxRotation.Size = New System.Drawing.Size(87, 20)
        Me.TextBoxRotation.TabIndex = 65
        Me.TextBoxRotation.TabStop = False
        Me.TextBoxRotation.Text = "0"
        Me.TextBoxRotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDescription
        '
        Me.LabelDescription.Location = New System.Drawing.Point(5, 54)
        Me.LabelDescription.Name = "LabelDescription"
        Me.LabelDescription.Size = New System.Drawing.Size(168, 16)
        Me.LabelDescription.TabIndex = 43
        Me.LabelDescription.Text = "Optional description"
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDescription.Location = New System.Drawing.Point(4, 73)
        Me.TextBoxDescription.MaximumSize = New System.Drawing.Size(450, 60)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.Size = New System.Drawing.Size(450, 60)
        Me.TextBoxDescription.TabIndex = 42
        Me.TextBoxDescription.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TextBoxDescription, "For Copy/Paste use the Windows shortcuts CTRL+C and CTRL+V")
        '
        'ButtonRealize
        '
        Me.ButtonRealize.Enabled = False
        Me.ButtonRealize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRealize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRealize.Location = New System.Drawing.Point(715, 89)
        Me.ButtonRealize.Name = "ButtonRealize"
        Me.ButtonRealize.Size = New System.Drawing.Size(149, 23)
        Me.ButtonRealize.TabIndex = 67
        Me.ButtonRealize.TabStop = False
        Me.ButtonRealize.Text = "Finalize map (F12)"
        '
        'LabelError
        '
        Me.LabelError.AutoSize = True
        Me.LabelError.ForeColor = System.Drawing.Color.Red
        Me.LabelError.Location = New System.Drawing.Point(160, 53)
        Me.LabelError.Name = "LabelError"
        Me.LabelError.Size = New System.Drawing.Size(22, 13)
        Me.LabelError.TabIndex = 20
        Me.LabelError.Text = "xxx"
        '
        'ContextMenuFile
        '
        Me.ContextMenuFile.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMapdrawDataFile, Me.OpenExistingMapImage, Me.ToolStripSeparator13, Me.SaveMapData, Me.ToolStripSeparator16, Me.ToolStripMenuCreatebackup, Me.ToolStripSeparator15, Me.ToolStripMenuOpenBackup, Me.ToolStripMenuItemBeforeLastBackup, Me.ToolStripSeparator12, Me.ClearAllToolStripMenuItem, Me.ToolStripSeparator18, Me.PrintMenu, Me.ToolStripSeparator10, Me.CloseMenu, Me.ToolStripSeparator17, Me.RecentFile1, Me.RecentFile2, Me.RecentFile3, Me.RecentFile4})
        Me.ContextMenuFile.Name = "ContextMenuFile"
        Me.ContextMenuFile.Size = New System.Drawing.Size(299, 384)
        '
        'OpenMapdrawDataFile
        '
        Me.OpenMapdrawDataFile.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenMapdrawDataFile.Name = "OpenMapdrawDataFile"
        Me.OpenMapdrawDataFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenMapdrawDataFile.Size = New System.Drawing.Size(298, 26)
        Me.OpenMapdrawDataFile.Text = "Open map data file..."
        Me.OpenMapdrawDataFile.ToolTipText = "Open the data file of a previous project;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you can change the map's data."
        '
        'OpenExistingMapImage
        '
        Me.OpenExistingMapImage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenExistingMapImage.Name = "OpenExistingMapImage"
        Me.OpenExistingMapImage.Size = New System.Drawing.Size(298, 26)
        Me.OpenExistingMapImage.Text = "Open map image file..."
        Me.OpenExistingMapImage.ToolTipText = "Open the map image of a saved project;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you can make graphics changes to t" & _
            "he image."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(295, 6)
        '
        'SaveMapData
        '
        Me.SaveMapData.Enabled = False
        Me.SaveMapData.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveMapData.Name = "SaveMapData"
        Me.SaveMapData.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMapData.Size = New System.Drawing.Size(298, 26)
        Me.SaveMapData.Text = "Save map data as..."
        Me.SaveMapData.ToolTipText = "Save the map's data for future use."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(295, 6)
        '
        'ToolStripMenuCreatebackup
        '
        Me.ToolStripMenuCreatebackup.Enabled = False
        Me.ToolStripMenuCreatebackup.Name = "ToolStripMenuCreatebackup"
        Me.ToolStripMenuCreatebackup.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.ToolStripMenuCreatebackup.Size = New System.Drawing.Size(298, 26)
        Me.ToolStripMenuCreatebackup.Text = "Backup: Create backup"
        Me.ToolStripMenuCreatebackup.ToolTipText = "Do a backup frequently!"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(295, 6)
        '
        'ToolStripMenuOpenBackup
        '
        Me.ToolStripMenuOpenBackup.Name = "ToolStripMenuOpenBackup"
        Me.ToolStripMenuOpenBackup.Size = New System.Drawing.Size(298, 26)
        Me.ToolStripMenuOpenBackup.Text = "Backup: Load last backup..."
        '
        'ToolStripMenuItemBeforeLastBackup
        '
        Me.ToolStripMenuItemBeforeLastBackup.Name = "ToolStripMenuItemBeforeLastBackup"
        Me.ToolStripMenuItemBeforeLastBackup.Size = New System.Drawing.Size(298, 26)
        Me.ToolStripMenuItemBeforeLastBackup.Text = "Backup: Load previous backup..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(295, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(298, 26)
        Me.ClearAllToolStripMenuItem.Text = "Clear all"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(295, 6)
        '
        'PrintMenu
        '
        Me.PrintMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintMenu.Name = "PrintMenu"
        Me.PrintMenu.Size = New System.Drawing.Size(298, 26)
        Me.PrintMenu.Text = "[Print]"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(295, 6)
        '
        'CloseMenu
        '
        Me.CloseMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseMenu.Name = "CloseMenu"
        Me.CloseMenu.Size = New System.Drawing.Size(298, 26)
        Me.CloseMenu.Text = "Close"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(295, 6)
        '
        'RecentFile1
        '
        Me.RecentFile1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecentFile1.Name = "RecentFile1"
        Me.RecentFile1.Size = New System.Drawing.Size(298, 26)
        Me.RecentFile1.Text = "Recent file 1"
        '
        'RecentFile2
        '
        Me.RecentFile2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecentFile2.Name = "RecentFile2"
        Me.RecentFile2.Size = New System.Drawing.Size(298, 26)
        Me.RecentFile2.Text = "Recent file 2"
        '
        'RecentFile3
        '
        Me.RecentFile3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecentFile3.Name = "RecentFile3"
        Me.RecentFile3.Size = New System.Drawing.Size(298, 26)
        Me.RecentFile3.Text = "Recent file 3"
        '
        'RecentFile4
        '
        Me.RecentFile4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecentFile4.Name = "RecentFile4"
        Me.RecentFile4.Size = New System.Drawing.Size(298, 26)
        Me.RecentFile4.Text = "Recent file 4"
        '
        'ContextMenuEdit
        '
        Me.ContextMenuEdit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenu, Me.ToolStripSeparator1, Me.CutToolStripMenu, Me.CopyToolStripMenu, Me.PasteToolStripMenu, Me.ToolStripSeparator9, Me.ValidateAllEntries})
        Me.ContextMenuEdit.Name = "ContextMenuStrip1"
        Me.ContextMenuEdit.Size = New System.Drawing.Size(205, 146)
        '
        'UndoToolStripMenu
        '
        Me.UndoToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UndoToolStripMenu.Name = "UndoToolStripMenu"
        Me.UndoToolStripMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenu.Size = New System.Drawing.Size(204, 26)
        Me.UndoToolStripMenu.Text = "Undo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        '
        'CutToolStripMenu
        '
        Me.CutToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CutToolStripMenu.Name = "CutToolStripMenu"
        Me.CutToolStripMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenu.Size = New System.Drawing.Size(204, 26)
        Me.CutToolStripMenu.Text = "Cut"
        '
        'CopyToolStripMenu
        '
        Me.CopyToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyToolStripMenu.Name = "CopyToolStripMenu"
        Me.CopyToolStripMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenu.Size = New System.Drawing.Size(204, 26)
        Me.CopyToolStripMenu.Text = "Copy"
        '
        'PasteToolStripMenu
        '
        Me.PasteToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasteToolStripMenu.Name = "PasteToolStripMenu"
        Me.PasteToolStripMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenu.Size = New System.Drawing.Size(204, 26)
        Me.PasteToolStripMenu.Text = "Paste"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(201, 6)
        '
        'ValidateAllEntries
        '
        Me.ValidateAllEntries.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidateAllEntries.Name = "ValidateAllEntries"
        Me.ValidateAllEntries.Size = New System.Drawing.Size(204, 26)
        Me.ValidateAllEntries.Text = "Validate all entries"
        '
        'ContextMenuHelp
        '
        Me.ContextMenuHelp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenu, Me.ToolStripMenuItemFAQ, Me.ToolStripMenuItemUpgrade, Me.ToolStripSeparator2, Me.ToolStripMenuItemDaldanor, Me.ToolStripSeparator14, Me.Sample1ToolStripMenu, Me.Sample2ToolStripMenu, Me.Sample3ToolStripMenu, Me.Sample4ToolStripMenu, Me.ToolStripSeparator3, Me.AboutToolStripMenu, Me.ToolStripSeparator4, Me.RegistrationToolStrip})
        Me.ContextMenuHelp.Name = "ContextMenuHelp"
        Me.ContextMenuHelp.Size = New System.Drawing.Size(304, 288)
        '
        'HelpToolStripMenu
        '
        Me.HelpToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpToolStripMenu.Name = "HelpToolStripMenu"
        Me.HelpToolStripMenu.Size = New System.Drawing.Size(303, 26)
        Me.HelpToolStripMenu.Text = "Help"
        '
        'ToolStripMenuItemFAQ
        '
        Me.ToolStripMenuItemFAQ.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItemFAQ.Name = "ToolStripMenuItemFAQ"
        Me.ToolStripMenuItemFAQ.Size = New System.Drawing.Size(303, 26)
        Me.ToolStripMenuItemFAQ.Text = "Frequently-asked-questions FAQ"
        '
        'ToolStripMenuItemUpgrade
        '
        Me.ToolStripMenuItemUpgrade.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItemUpgrade.Name = "ToolStripMenuItemUpgrade"
        Me.ToolStripMenuItemUpgrade.Size = New System.Drawing.Size(303, 26)
        Me.ToolStripMenuItemUpgrade.Text = "Upgrade information"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(300, 6)
        '
        'ToolStripMenuItemDaldanor
        '
        Me.ToolStripMenuItemDaldanor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItemDaldanor.Name = "ToolStripMenuItemDaldanor"
        Me.ToolStripMenuItemDaldanor.Size = New System.Drawing.Size(303, 26)
        Me.ToolStripMenuItemDaldanor.Text = "Daldanor Inc website"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(300, 6)
        '
        'Sample1ToolStripMenu
        '
        Me.Sample1ToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sample1ToolStripMenu.Name = "Sample1ToolStripMenu"
        Me.Sample1ToolStripMenu.Size = New System.Drawing.Size(303, 26)
        Me.Sample1ToolStripMenu.Text = "Sample 1:  Simple map"
        '
        'Sample2ToolStripMenu
        '
        Me.Sample2ToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sample2ToolStripMenu.Name = "Sample2ToolStripMenu"
        Me.Sample2ToolStripMenu.Size = New System.Drawing.Size(303, 26)
        Me.Sample2ToolStripMenu.Text = "Sample 2:  Point-of-beginning"
        '
        'Sample3ToolStripMenu
        '
        Me.Sample3ToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sample3ToolStripMenu.Name = "Sample3ToolStripMenu"
        Me.Sample3ToolStripMenu.Size = New System.Drawing.Size(303, 26)
        Me.Sample3ToolStripMenu.Text = "Sample 3:  Curves"
        '
        'Sample4ToolStripMenu
        '
        Me.Sample4ToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sample4ToolStripMenu.Name = "Sample4ToolStripMenu"
        Me.Sample4ToolStripMenu.Size = New System.Drawing.Size(303, 26)
        Me.Sample4ToolStripMenu.Text = "Sample 4:  Pointers (P, G, N)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(300, 6)
        '
        'AboutToolStripMenu
        '
        Me.AboutToolStripMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutToolStripMenu.Name = "AboutToolStripMenu"
        Me.AboutToolStripMenu.Size = New System.Drawing.Size(303, 26)
        Me.AboutToolStripMenu.Text = "About"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(300, 6)
        '
        'RegistrationToolStrip
        '
        Me.RegistrationToolStrip.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegistrationToolStrip.Name = "RegistrationToolStrip"
        Me.RegistrationToolStrip.Size = New System.Drawing.Size(303, 26)
        Me.RegistrationToolStrip.Text = "Registration"
        '
        'ContextMenuCalc
        '
        Me.ContextMenuCalc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuCalc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalcAcresPerimeterGapToolStripMenuItem, Me.CalculateCoordinatesToolStripMenuItem, Me.CalcArcLengthgivenChord, Me.CalcArcLengthgivenCentralAngle, Me.CalcChord, Me.CalcAnglefromArcDistance, Me.CalcAnglefromChord, Me.ToolStripSeparator5, Me.CalculateCounterangle, Me.ConvertDecAngle, Me.ConvertAzimuth2NS, Me.ConvertNS2Azimuth})
        Me.ContextMenuCalc.Name = "ContextMenuCalc"
        Me.ContextMenuCalc.Size = New System.Drawing.Size(444, 296)
        '
        'CalcAcresPerimeterGapToolStripMenuItem
        '
        Me.CalcAcresPerimeterGapToolStripMenuItem.Name = "CalcAcresPerimeterGapToolStripMenuItem"
        Me.CalcAcresPerimeterGapToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CalcAcresPerimeterGapToolStripMenuItem.Size = New System.Drawing.Size(443, 26)
        Me.CalcAcresPerimeterGapToolStripMenuItem.Text = "Calculate acres, perimeter, gap"
        '
        'CalculateCoordinatesToolStripMenuItem
        '
        Me.CalculateCoordinatesToolStripMenuItem.Name = "CalculateCoordinatesToolStripMenuItem"
        Me.CalculateCoordinatesToolStripMenuItem.Size = New System.Drawing.Size(443, 26)
        Me.CalculateCoordinatesToolStripMenuItem.Text = "Calculate coordinates..."
        '
        'CalcArcLengthgivenChord
        '
        Me.CalcArcLengthgivenChord.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcArcLengthgivenChord.Name = "CalcArcLengthgivenChord"
        Me.CalcArcLengthgivenChord.Size = New System.Drawing.Size(443, 26)
        Me.CalcArcLengthgivenChord.Text = "Calculate arc length (given chord and radius)..."
        '
        'CalcArcLengthgivenCentralAngle
        '
        Me.CalcArcLengthgivenCentralAngle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcArcLengthgivenCentralAngle.Name = "CalcArcLengthgivenCentralAngle"
        Me.CalcArcLengthgivenCentralAngle.Size = New System.Drawing.Size(443, 26)
        Me.CalcArcLengthgivenCentralAngle.Text = "Calculate arc length (given radius and center angle)..."
        '
        'CalcChord
        '
        Me.CalcChord.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcChord.Name = "CalcChord"
        Me.CalcChord.Size = New System.Drawing.Size(443, 26)
        Me.CalcChord.Text = "Calculate chord (given arc and radius)..."
        '
        'CalcAnglefromArcDistance
        '
        Me.CalcAnglefromArcDistance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcAnglefromArcDistance.Name = "CalcAnglefromArcDistance"
        Me.CalcAnglefromArcDistance.Size = New System.Drawing.Size(443, 26)
        Me.CalcAnglefromArcDistance.Text = "Calculate angle (given arc and radius)..."
        '
        'CalcAnglefromChord
        '
        Me.CalcAnglefromChord.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcAnglefromChord.Name = "CalcAnglefromChord"
        Me.CalcAnglefromChord.Size = New System.Drawing.Size(443, 26)
        Me.CalcAnglefromChord.Text = "Calculate angle (given chord and radius)..."
        Me.CalcAnglefromChord.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(440, 6)
        '
        'CalculateCounterangle
        '
        Me.CalculateCounterangle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculateCounterangle.Name = "CalculateCounterangle"
        Me.CalculateCounterangle.Size = New System.Drawing.Size(443, 26)
        Me.CalculateCounterangle.Text = "Calculate counter-angle..."
        '
        'ConvertDecAngle
        '
        Me.ConvertDecAngle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertDecAngle.Name = "ConvertDecAngle"
        Me.ConvertDecAngle.Size = New System.Drawing.Size(443, 26)
        Me.ConvertDecAngle.Text = "Convert decimal angle to DegMinSec..."
        '
        'ConvertAzimuth2NS
        '
        Me.ConvertAzimuth2NS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertAzimuth2NS.Name = "ConvertAzimuth2NS"
        Me.ConvertAzimuth2NS.Size = New System.Drawing.Size(443, 26)
        Me.ConvertAzimuth2NS.Text = "Convert angle Azimuth360 to North-South..."
        '
        'ConvertNS2Azimuth
        '
        Me.ConvertNS2Azimuth.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConvertNS2Azimuth.Name = "ConvertNS2Azimuth"
        Me.ConvertNS2Azimuth.Size = New System.Drawing.Size(443, 26)
        Me.ConvertNS2Azimuth.Text = "Convert angle North-South to Azimuth360..."
        '
        'PanelMenu
        '
        Me.PanelMenu.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.PanelMenu.Controls.Add(Me.ButtonDemo)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuEdit)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuSetup)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuHelp)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuFile)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuCalc)
        Me.PanelMenu.Controls.Add(Me.ButtonMenuMap)
        Me.PanelMenu.Location = New System.Drawing.Point(0, 0)
        Me.PanelMenu.MaximumSize = New System.Drawing.Size(1200, 67)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(1017, 67)
        Me.PanelMenu.TabIndex = 90
        '
        'ButtonDemo
        '
        Me.ButtonDemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDemo.Location = New System.Drawing.Point(879, 3)
        Me.ButtonDemo.MaximumSize = New System.Drawing.Size(135, 60)
        Me.ButtonDemo.Name = "ButtonDemo"
        Me.ButtonDemo.Size = New System.Drawing.Size(135, 60)
        Me.ButtonDemo.TabIndex = 48
        Me.ButtonDemo.Text = "DEMO VERSION" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click to register"
        Me.ButtonDemo.UseVisualStyleBackColor = True
        '
        'ButtonMenuEdit
        '
        Me.ButtonMenuEdit.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuEdit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuEdit.Image = CType(resources.GetObject("ButtonMenuEdit.Image"), System.Drawing.Image)
        Me.ButtonMenuEdit.Location = New System.Drawing.Point(66, 3)
        Me.ButtonMenuEdit.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuEdit.Name = "ButtonMenuEdit"
        Me.ButtonMenuEdit.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuEdit.TabIndex = 83
        Me.ButtonMenuEdit.TabStop = False
        Me.ButtonMenuEdit.UseVisualStyleBackColor = False
        '
        'ButtonMenuSetup
        '
        Me.ButtonMenuSetup.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuSetup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuSetup.Image = CType(resources.GetObject("ButtonMenuSetup.Image"), System.Drawing.Image)
        Me.ButtonMenuSetup.Location = New System.Drawing.Point(258, 3)
        Me.ButtonMenuSetup.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuSetup.Name = "ButtonMenuSetup"
        Me.ButtonMenuSetup.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuSetup.TabIndex = 82
        Me.ButtonMenuSetup.TabStop = False
        Me.ButtonMenuSetup.UseVisualStyleBackColor = False
        '
        'ButtonMenuHelp
        '
        Me.ButtonMenuHelp.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuHelp.Image = CType(resources.GetObject("ButtonMenuHelp.Image"), System.Drawing.Image)
        Me.ButtonMenuHelp.Location = New System.Drawing.Point(322, 3)
        Me.ButtonMenuHelp.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuHelp.Name = "ButtonMenuHelp"
        Me.ButtonMenuHelp.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuHelp.TabIndex = 81
        Me.ButtonMenuHelp.TabStop = False
        Me.ButtonMenuHelp.UseVisualStyleBackColor = False
        '
        'ButtonMenuFile
        '
        Me.ButtonMenuFile.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuFile.Image = CType(resources.GetObject("ButtonMenuFile.Image"), System.Drawing.Image)
        Me.ButtonMenuFile.Location = New System.Drawing.Point(2, 3)
        Me.ButtonMenuFile.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuFile.Name = "ButtonMenuFile"
        Me.ButtonMenuFile.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuFile.TabIndex = 1
        Me.ButtonMenuFile.TabStop = False
        Me.ButtonMenuFile.UseVisualStyleBackColor = False
        '
        'ButtonMenuCalc
        '
        Me.ButtonMenuCalc.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuCalc.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuCalc.Image = CType(resources.GetObject("ButtonMenuCalc.Image"), System.Drawing.Image)
        Me.ButtonMenuCalc.Location = New System.Drawing.Point(194, 3)
        Me.ButtonMenuCalc.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuCalc.Name = "ButtonMenuCalc"
        Me.ButtonMenuCalc.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuCalc.TabIndex = 55
        Me.ButtonMenuCalc.TabStop = False
        Me.ButtonMenuCalc.UseVisualStyleBackColor = False
        '
        'ButtonMenuMap
        '
        Me.ButtonMenuMap.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonMenuMap.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMenuMap.Image = CType(resources.GetObject("ButtonMenuMap.Image"), System.Drawing.Image)
        Me.ButtonMenuMap.Location = New System.Drawing.Point(130, 3)
        Me.ButtonMenuMap.MaximumSize = New System.Drawing.Size(60, 60)
        Me.ButtonMenuMap.Name = "ButtonMenuMap"
        Me.ButtonMenuMap.Size = New System.Drawing.Size(60, 60)
        Me.ButtonMenuMap.TabIndex = 79
        Me.ButtonMenuMap.TabStop = False
        Me.ButtonMenuMap.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvisibleToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1018, 24)
        Me.MenuStrip1.TabIndex = 91
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'InvisibleToolStripMenuItem
        '
        Me.InvisibleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.UndoToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.RefreshmapToolStripMenuItem, Me.FinishmapToolStripMenuItem, Me.CalcToolStripMenuItem, Me.BackupToolStripMenuItem})
        Me.InvisibleToolStripMenuItem.Name = "InvisibleToolStripMenuItem"
        Me.InvisibleToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.InvisibleToolStripMenuItem.Text = "Invisible"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'RefreshmapToolStripMenuItem
        '
        Me.RefreshmapToolStripMenuItem.Name = "RefreshmapToolStripMenuItem"
        Me.RefreshmapToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.RefreshmapToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.RefreshmapToolStripMenuItem.Text = "Refreshmap"
        '
        'FinishmapToolStripMenuItem
        '
        Me.FinishmapToolStripMenuItem.Name = "FinishmapToolStripMenuItem"
        Me.FinishmapToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.FinishmapToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.FinishmapToolStripMenuItem.Text = "Finishmap"
        '
        'CalcToolStripMenuItem
        '
        Me.CalcToolStripMenuItem.Name = "CalcToolStripMenuItem"
        Me.CalcToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CalcToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CalcToolStripMenuItem.Text = "Calc"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'ContextMenuStripMap
        '
        Me.ContextMenuStripMap.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStripMap.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinalizeTheMapToolStripMenuItem, Me.ToolStripSeparator11, Me.CalculateAcresPerimeterGapToolStripMenuItem, Me.ToolStripSeparator7, Me.CreateBalancedMapToolStripMenuItem, Me.ToolStripSeparator8, Me.ValidateAllEntriesToolStripMenuItem, Me.ToolStripSeparator6, Me.GlobalConversionVarasToolStripMenuItem, Me.GlobalConversionChainsLinksToolStripMenuItem, Me.GlobalConversionPerchesRodsPolesToolStripMenuItem})
        Me.ContextMenuStripMap.Name = "ContextMenuStripMap"
        Me.ContextMenuStripMap.Size = New System.Drawing.Size(351, 210)
        '
        'FinalizeTheMapToolStripMenuItem
        '
        Me.FinalizeTheMapToolStripMenuItem.Name = "FinalizeTheMapToolStripMenuItem"
        Me.FinalizeTheMapToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.FinalizeTheMapToolStripMenuItem.Size = New System.Drawing.Size(350, 26)
        Me.FinalizeTheMapToolStripMenuItem.Text = "Finalize the map"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(347, 6)
        '
        'CalculateAcresPerimeterGapToolStripMenuItem
        '
        Me.CalculateAcresPerimeterGapToolStripMenuItem.Name = "CalculateAcresPerimeterGapToolStripMenuItem"
        Me.CalculateAcresPerimeterGapToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CalculateAcresPerimeterGapToolStripMenuItem.Size = New System.Drawing.Size(350, 26)
        Me.CalculateAcresPerimeterGapToolStripMenuItem.Text = "Calculate acres, perimeter, gap"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(347, 6)
        '
        'CreateBalancedMapToolStripMenuItem
        '
        Me.CreateBalancedMapToolStripMenuItem.Name = "CreateBalancedMapToolStripMenuItem"
        Me.CreateBalancedMapToolStripMenuItem.Size = New System.Drawing.Size(350, 26)
        Me.CreateBalancedMapToolStripMenuItem.Text = "Create balanced map"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(347, 6)
        '
        'ValidateAllEntriesToolStripMenuItem
        '
        Me.ValidateAllEntriesToolStripMenuItem.Name = "ValidateAllEntriesToolStripMenuItem"
        Me.ValidateAllEntriesToolStripMenuItem.Size = New System.Drawing.Size(350, 26)
        Me.ValidateAllEntriesToolStripMenuItem.Text = "Validate all entries"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(347, 6)
        '
        'GlobalConversionVarasToolStripMenuItem
        '
        Me.GlobalConversionVarasToolStripMenuItem.Name = "GlobalConversionVarasToolStripMenuItem"
        Me.GlobalConversionVarasToolStripMenuItem.Size = New System.Drawing.Size(350, 26)
        Me.GlobalConversionVarasToolStripMenuItem.Text = "Global conversion: Varas (to Feet)"
        '
        'GlobalConversionChainsLinksToolStripMenuItem
        '
        Me.GlobalConversionChainsLinksToolStripMenuItem.Name = "GlobalConversionChainsLinksToolStripMenuItem"
        Me.GlobalConversionChainsLinksToolStripMenuItem.Size = New System.Drawing.Size(350, 26)
        Me.GlobalConversionChainsLinksToolStripMenuItem.Text = "Global conversion: Chains, Links"
        '
        'GlobalConversionPerchesRodsPolesToolStripMenuItem
        '
        Me.GlobalConversionPerchesRodsPolesToolStripMenuItem.Name = "GlobalConversionPerchesRodsPolesToolStripMenuItem"
        Me.GlobalConversionPerchesRodsPolesToolStripMenuItem.Size = New System.Drawing.Size(350, 26)
        Me.GlobalConversionPerchesRodsPolesToolStripMenuItem.Text = "Global conversion: Perches, Rods, Poles"
        '
        'LabelTrademark
        '
        Me.LabelTrademark.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelTrademark.AutoSize = True
        Me.LabelTrademark.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTrademark.Location = New System.Drawing.Point(12, 727)
        Me.LabelTrademark.Name = "LabelTrademark"
        Me.LabelTrademark.Size = New System.Drawing.Size(97, 12)
        Me.LabelTrademark.TabIndex = 92
        Me.LabelTrademark.Text = "Daldanor Mapdraw ™"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CheckBoxAzimuth)
        Me.Panel3.Controls.Add(Me.ComboBoxMetrics)
        Me.Panel3.Controls.Add(Me.LabelMetrics)
        Me.Panel3.Controls.Add(Me.TextBoxRotation)
        Me.Panel3.Controls.Add(Me.LabelRotation)
        Me.Panel3.Controls.Add(Me.TextBoxDescription)
        Me.Panel3.Controls.Add(Me.LabelDescription)
        Me.Panel3.Controls.Add(Me.TextBoxInfo)
        Me.Panel3.Location = New System.Drawing.Point(10, 400)
        Me.Panel3.MaximumSize = New System.Drawing.Size(458, 500)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(458, 224)
        Me.Panel3.TabIndex = 93
        '
        'CheckBoxLargePage
        '
        Me.CheckBoxLargePage.AutoSize = True
        Me.CheckBoxLargePage.Location = New System.Drawing.Point(141, 125)
        Me.CheckBoxLargePage.Name = "CheckBoxLargePage"
        Me.CheckBoxLargePage.Size = New System.Drawing.Size(104, 17)
        Me.CheckBoxLargePage.TabIndex = 95
        Me.CheckBoxLargePage.Text = "Larger page size"
        Me.CheckBoxLargePage.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1018, 741)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.LabelTrademark)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PanelMenu)
        Me.Controls.Add(Me.LabelError)
        Me.Controls.Add(Me.ButtonRealize)
        Me.Controls.Add(Me.LabelRecordNr)
        Me.Controls.Add(Me.LabelReminder)
        Me.Controls.Add(Me.ButtonRedraw)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBoxError)
        Me.Controls.Add(Me.TextBoxUtility)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ContextMenuFile.ResumeLayout(False)
        Me.ContextMenuEdit.ResumeLayout(False)
        Me.ContextMenuHelp.ResumeLayout(False)
        Me.ContextMenuCalc.ResumeLayout(False)
        Me.PanelMenu.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStripMap.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
