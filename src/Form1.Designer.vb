Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelReminder As System.Windows.Forms.Label
    Friend WithEvents CheckBoxLabelsInsideOutside As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRotation As System.Windows.Forms.Label
    Friend WithEvents TextBoxRotation As System.Windows.Forms.TextBox
    Friend WithEvents LabelExample As System.Windows.Forms.Label
    Friend WithEvents LabelDescription As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRealize As System.Windows.Forms.Button
    Friend WithEvents LabelError As System.Windows.Forms.Label

    'The file menu
    Friend WithEvents ContextMenuFile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenMapdrawDataFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenExistingMapImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMapData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecentFile1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentFile2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentFile3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentFile4 As System.Windows.Forms.ToolStripMenuItem

    'The edit menu
    Friend WithEvents ContextMenuEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UndoToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenu As System.Windows.Forms.ToolStripMenuItem

    'The help menu
    Friend WithEvents ContextMenuHelp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HelpToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sample1ToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sample2ToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sample3ToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sample4ToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistrationToolStrip As System.Windows.Forms.ToolStripMenuItem

    'The calc menu
    Friend WithEvents ContextMenuCalc As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CalcArcLengthgivenChord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcArcLengthgivenCentralAngle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcChord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcAnglefromArcDistance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcAnglefromChord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalculateCounterangle As System.Windows.Forms.ToolStripMenuItem

End Class
