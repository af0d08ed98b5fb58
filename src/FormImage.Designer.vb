Partial Class FormImage
	Inherits System.Windows.Forms.Form

	Friend WithEvents EraseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ImageListCursors As System.Windows.Forms.ImageList
	Friend WithEvents PanelResize As System.Windows.Forms.Panel
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TimerLabelHold As System.Windows.Forms.Timer
    Friend WithEvents UndoCutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ButtonBack As Button
    Friend WithEvents ContextMenuStripFile As ContextMenuStrip
    Friend WithEvents SaveMapimageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveCourseLabelListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ButtonCopy As Button
    Friend WithEvents LabelCourseLabels As Label
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintMapImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents HighlightToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ButtonLabelsMagnifier As Button
End Class
