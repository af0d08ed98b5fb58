' Declares the form's private working state and its control references, with no behavior of its
' own. The Dim fields hold grid counters, a GraphicsPath, PointF locations, running Single totals,
' Boolean flags and file-name strings. Every method of the class shares them, and each starts at
' its type's default until something assigns it. The Friend WithEvents fields name the menus,
' tool-strip items, buttons, panels, labels, scroll bar and text box. Any method marked Handles on
' one of those fields is bound to whatever instance that field currently holds.
Imports mapdraw8.Mapdraw8Lib
Imports mapdraw8.Mapdraw8Lib.Class1
Imports System.Environment
Imports System.Net.Mail
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim at class level makes these fields Private to Form1. Integer fields start at 0 and String
    ''' fields at Nothing, so code that reads one before assigning it sees those values.
    ''' </summary>
    Dim prev_value As String
    Dim c As Integer
    Dim leftmost As Integer
    Dim scrollvalue As Integer
    Dim currentrecord As Integer
    Dim maxrecords As Integer
    Dim nr_rows As Integer
    Dim nr_columns As Integer
    ''' <summary>
    ''' Holds a reference rather than a copy and is Nothing until assigned, so reading a member
    ''' through it first throws NullReferenceException.
    ''' </summary>
    Dim currentcell As Control


    ''' <summary>
    ''' Nothing until a GraphicsPath is constructed and assigned, so adding figures to it before
    ''' then throws NullReferenceException.
    ''' </summary>
    Dim pth As Drawing2D.GraphicsPath
    ''' <summary>
    ''' PointF is a structure, so both locations start at (0, 0) rather than Nothing. Assigning one
    ''' to the other copies the coordinates instead of sharing them.
    ''' </summary>
    Dim currentlocation As PointF
    Dim pointofbeginning As PointF
    ''' <summary>
    ''' Running totals start at 0. Single keeps about seven significant digits, so a sum near
    ''' 123456.7 is stored only to steps of about 0.008, and small later additions may be partly
    ''' lost.
    ''' </summary>
    Dim cum_area_line As Single
    Dim cum_area_curve_right As Single
    Dim cum_area_curve_left As Single
    Dim cum_perimeter As Single
    Dim acreage_raw As Single
    Dim cum_x As Single
    Dim cum_y As Single
    ''' <summary>
    ''' These flags start False, so a freshly created form reports unchanged, unvalidated data until
    ''' some method sets them.
    ''' </summary>
    Dim datachanged As Boolean
    Dim mapchanged As Boolean
    Dim datavalidated As Boolean
    Dim tempfile1 As String
    Dim tempfile2 As String
    Dim newload As Boolean
    Dim nr_lines As Integer
    Dim diff_xx As Single
    Dim diff_yy As Single
    Dim multi_lot As Boolean
    Dim appname As String
    Dim licensecode As String
    Dim undotext As String
    Dim errortext As String
    Dim tilt As Single
    ''' <summary>
    ''' Starts at 0, so a scale read before any selection is zero. Dividing a Single by it gives
    ''' Infinity or NaN rather than raising an exception.
    ''' </summary>
    Dim lastselectedscale As Single

    Dim currentfilename As String
    Dim bdr1 As Boolean


    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields detaches Handles-bound
    ''' handlers from the old instance and attaches them to the new one. Friend exposes the fields
    ''' to the whole assembly.
    ''' </summary>
    Friend WithEvents ConvertDecAngle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertAzimuth2NS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertNS2Azimuth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ValidateAllEntries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelMenu As System.Windows.Forms.Panel
    Friend WithEvents ButtonDemo As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuFile As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuCalc As System.Windows.Forms.Button
    Friend WithEvents ButtonMenuMap As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents InvisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshmapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinishmapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonRealize2 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripMap As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CalculateAcresPerimeterGapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateBalancedMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GlobalConversionVarasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlobalConversionChainsLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GlobalConversionPerchesRodsPolesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ValidateAllEntriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FinalizeTheMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuCreatebackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuOpenBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItemBeforeLastBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelTrademark As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItemFAQ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemUpgrade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemInformatik As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemDaldanor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxLabels As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxRef As System.Windows.Forms.ComboBox
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CalculateCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalcAcresPerimeterGapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A legacy MenuItem rather than a ToolStripMenuItem, so it can only sit in a ContextMenu or
    ''' MainMenu, not in a MenuStrip or ContextMenuStrip.
    ''' </summary>
    Friend WithEvents MenuItemClrGreen As System.Windows.Forms.MenuItem
    Friend WithEvents CheckBoxLargePage As System.Windows.Forms.CheckBox

    Dim acreage_text As String

    ''' <summary>
    ''' Nothing until assigned. Components added to an IContainer are disposed together when the
    ''' container is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' With default settings (Minimum 0, Maximum 100, LargeChange 10), user scrolling stops at
    ''' Value 91, because the thumb covers the last LargeChange span. Code can still set Value up to
    ''' Maximum.
    ''' </summary>
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxData As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ContextMenuNS, ContextMenuWE and ContextMenuLR are legacy ContextMenu objects. Their
    ''' MenuItem entries raise Click, and they appear either through a control's ContextMenu
    ''' property or through an explicit Show(control, point) call.
    ''' </summary>
    Friend WithEvents ContextMenuNS As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNS_N As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNS_S As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNS_E As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNS_W As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNS_Plus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNS_Minus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNS_Cancel As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuWE As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenuLR As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemWE_W As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemWE_E As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemWE_Cancel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
