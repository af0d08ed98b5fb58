Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBoxShowAcres As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCourseLabels As System.Windows.Forms.Label
    Friend WithEvents ButtonRedraw As System.Windows.Forms.Button
    Friend WithEvents LabelRecordNr As System.Windows.Forms.Label
    Friend WithEvents ButtonClearRow As System.Windows.Forms.Button
End Class
