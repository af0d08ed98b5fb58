' Declares one part of a Windows Forms window, holding the controls and dialogs it uses as fields,
' along with a small amount of mouse-interaction state. The constructor has InitializeComponent
' build and assign those controls. Dispose releases the designer's component container before
' passing disposal on to the base Form.
Partial Public Class FormImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any other setup, because the control fields below stay
    ''' Nothing until it assigns them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose (disposing is True), not when
        ' disposal comes from finalization.
        If disposing Then
            ' The container is Nothing when no designer component needed one, so it is checked
            ' before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on every path, so the form's own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and Friend exposes
    ''' them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents PanelMap As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBoxCourseLabels As System.Windows.Forms.ListBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog2 As System.Windows.Forms.PrintDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents LinkLabelHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonEditLabels As System.Windows.Forms.Button
    Friend WithEvents PanelMenu As System.Windows.Forms.Panel
    Friend WithEvents ButtonMenuDraw As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuFile As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuHelp As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ContextMenuStripDraw As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShapesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PathToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurvedTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Dim hoverborder As Boolean = False ' flag for manipulation of border
    Private pts As Point

End Class
