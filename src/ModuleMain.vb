''' <summary>
''' The program-wide state of the data-entry window and the map: the forms, the course data, the
''' drawing results that the map edit window reads, and the settings of setup1.xml.
''' </summary>
Public Module ModuleMain

    ' The forms; Form1_Load creates them.
    Public frmMain As Form1
    Public frmImage As FormImage
    Public frmcurb As FormCurbedText
    Public frmtextinput As FormTextInput
    Public frmAdj As FormAdjustment
    Public frmInput As FormInput
    Public frmRotation As FormRotation
    Public frmConfirmation As FormConfirmation
    Public frmChoice As FormChoice
    Public frmresize As FormResize
    Public frmShapes As FormShapes
    Public frmSetup As FormSetup
    Public frmsections As FormSections

    ''' <summary>
    ''' The courses as typed: record (row) first, the 11 grid columns second.
    ''' </summary>
    Public arr(999, 10) As String
    ''' <summary>
    ''' Each record as drawmap_prepare hands it to drawmap: the letters, the direction in drawing
    ''' degrees (column 1) and the distance, chord and radius as numbers.
    ''' </summary>
    Public temp(999, 10) As Object
    ''' <summary>
    ''' Per course: 0 the label anchor, 1 the start and 2 the end, in map units before scaling.
    ''' </summary>
    Public points(999, 2) As PointF
    ''' <summary>
    ''' Per course: 0 the arc length, 1 the side of the curve (1 left, 2 right).
    ''' </summary>
    Public curves(999, 1) As Single
    ''' <summary>
    ''' Per drawn line: 0 the course number, 1 the course text.
    ''' </summary>
    Public arr_sections(999, 1) As String
    ''' <summary>
    ''' The index of the last filled record; -1 while the table is empty.
    ''' </summary>
    Public toprecord As Integer = -1
    Public nr_paths As Integer

    ' The map page and its thumbnail size.
    Public bmpsize As Size = New Size(2550, 3300)
    Public w As Integer = 850
    Public h As Integer = 1100
    Public scaleratio As Single = 1
    Public translateoffsetx As Single
    Public translateoffsety As Single

    ' Settings (setup1.xml); the values below serve until a setup file is written.
    Public Azimuth As Boolean = False
    Public Labels As Integer = 0
    Public Coursetable As Integer = 0
    Public ShowAcres As Boolean = False
    Public ShowScale As Boolean = False
    Public corners As Boolean = False
    Public ThickLines As Boolean = False
    Public RealTimeUpdates As Integer = 100
    Public DefaultFontname As String = "Microsoft Sans Serif"
    Public DefaultFontsize As Single = 10
    Public DefaultFontstyle As FontStyle = FontStyle.Regular
    Public calibration As Single = 1
    Public metrics As Integer = 0
    Public metrics_str As String = "Feet"
    Public disclaimer As Boolean = True
    Public disclaimertext As String = "Errors and omissions excepted."
    Public promptScale As Boolean = False
    ''' <summary>
    ''' Feet per unit of metrics, set by feetconversion: the area and scale figures use it.
    ''' </summary>
    Public feetratio As Single = 1

    ' Files and folders.
    Public setup1 As String = ""
    Public setup2 As String = ""
    Public setup3 As String = ""
    Public lastproject As String = ""
    Public initdirdata As String = ""
    Public initdirimage As String = ""
    Public defaultfilenamedata As String = ""
    Public defaultfilenameimage As String = ""

    Public demoversion As Boolean = True
    Public lastbackup As Integer
    Public lastundo As Integer
    Public removecoursetable As Boolean

    ' The course labels of the map edit window, one entry per drawn line.
    Public paths_text(999) As String
    Public paths_color(999) As Color
    Public paths_blank(999) As Boolean
    Public paths_opposite(999) As Boolean
    Public paths_font(999) As Boolean

    ' Pens, brush and font of the markup; Form1_Load creates them.
    Public Paint_Pen2 As Pen
    Public Paint_brush As SolidBrush
    Public drawingpen As Pen
    Public MainFont As Font

    ''' <summary>
    ''' Sets feetratio from the unit chosen in metrics: 0 feet, 1 meters, 2 chains (66 feet, a
    ''' hundred links), 3 varas (33 1/3 inches, as convert takes them), 4 rods/perches (16.5 feet).
    ''' </summary>
    Public Sub feetconversion()
        Select Case metrics
            Case 1
                feetratio = 3.28084
            Case 2
                feetratio = 66
            Case 3
                feetratio = 2.77778
            Case 4
                feetratio = 16.5
            Case Else
                feetratio = 1
        End Select
    End Sub

End Module
