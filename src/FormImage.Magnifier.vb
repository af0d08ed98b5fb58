' Toggles the course labels list box between a 9.75-point normal view and a 16-point enlarged
' view, keeping its right edge fixed.
Option Strict Off
Option Explicit On

Partial Public Class FormImage
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Private Sub ButtonLabelsMagnifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLabelsMagnifier.Click
        ' Width 280 marks the enlarged state; any other width is treated as normal and gets
        ' enlarged.
        If ListBoxCourseLabels.Width = 280 Then
            ListBoxCourseLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
            ListBoxCourseLabels.Width = 183
            ' Moving Left by the 97-pixel width change (280 - 183) keeps the right edge where it
            ' was.
            ListBoxCourseLabels.Left = ListBoxCourseLabels.Left + 97
        Else
            ListBoxCourseLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
            ListBoxCourseLabels.Width = 280
            ListBoxCourseLabels.Left = ListBoxCourseLabels.Left - 97
        End If
    End Sub

#End Region

End Class
