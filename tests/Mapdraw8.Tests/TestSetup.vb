' The forms share the program's module state (ModuleMain, ModuleMarkup): tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the data-entry window as the program does (Form1_Load runs on Show) and closes it
''' after the test without the unsaved-data question.
''' </summary>
Public Module TestSetup

    Public Function OpenMainWindow() As Form1
        Dim main As New Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

End Module
