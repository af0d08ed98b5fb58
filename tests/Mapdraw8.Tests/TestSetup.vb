' The forms share the program's module state (ModuleMain, ModuleMarkup): tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the data-entry window as the program does (Form1_Load runs on Show), and answers the
''' message boxes and dialogs that a job shows, as a user would.
''' </summary>
Public Module TestSetup

    Public Function OpenMainWindow() As Form1
        Dim main As New Form1
        main.Show()
        main.Activate()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' The grid cell of a column and visible row (the cells carry the row in Name, the column in
    ''' Tag).
    ''' </summary>
    Public Function Cell(main As Form1, column As Integer, row As Integer) As TextBox
        Return main.Panel1.Controls.OfType(Of TextBox)().First(Function(t) t.Name = row.ToString And CInt(t.Tag) = column)
    End Function

    ''' <summary>
    ''' Puts courses into the table as typing and leaving the rows does: arr, toprecord and the
    ''' visible grid.
    ''' </summary>
    Public Sub FillRows(main As Form1, ParamArray rows As String())
        For i As Integer = 0 To rows.Length - 1
            Dim cells() As String = (rows(i) & ",,,,,,,,,,").Split(","c)
            For j As Integer = 0 To 10
                arr(i, j) = cells(j)
            Next
        Next
        toprecord = rows.Length - 1
        main.doscroll()
    End Sub

    ''' <summary>
    ''' Raises KeyPress on a control as a typed key does.
    ''' </summary>
    Public Sub Press(ctl As Control, key As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {New KeyPressEventArgs(key)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action while a timer answers each dialog that opens (whose type name holds typeName,
    ''' if given): answer(form) gets the dialog and clicks or closes it; a dialog shown again is
    ''' answered again. Returns the captions of the dialogs, in order, or with wholeText their whole
    ''' text (see DialogText).
    ''' </summary>
    Public Function Answering(answer As Action(Of Form), action As Action, Optional typeName As String = "", Optional wholeText As Boolean = False) As List(Of String)
        Dim captions As New List(Of String)
        Dim known As New List(Of Form)
        For Each frm As Form In Application.OpenForms
            If frm.Visible Then known.Add(frm)
        Next
        Dim tmr As New Timer With {.Interval = 150}
        AddHandler tmr.Tick, Sub()
                                 known.RemoveAll(Function(f) Not f.Visible)
                                 For Each frm As Form In Application.OpenForms
                                     If frm.Visible AndAlso frm.Modal AndAlso Not known.Contains(frm) AndAlso frm.GetType().Name.Contains(typeName) Then
                                         known.Add(frm)
                                         captions.Add(If(wholeText, DialogText(frm), frm.Text))
                                         answer(frm)
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            action()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return captions
    End Function

    ''' <summary>
    ''' Answering, returning the whole text of the dialogs, one dialog a line.
    ''' </summary>
    Public Function AnsweringText(answer As Action(Of Form), action As Action) As String
        Return String.Join(vbLf, Answering(answer, action, wholeText:=True))
    End Function

    ''' <summary>
    ''' The caption, the controls' texts and the form's own string fields (a Mono message box keeps
    ''' its message in a field).
    ''' </summary>
    Public Function DialogText(frm As Form) As String
        Dim s As String = frm.Text & " " & String.Join(" ", AllControls(frm).Select(Function(c) c.Text))
        Dim ty As Type = frm.GetType()
        While ty IsNot GetType(Form)
            For Each fi As Reflection.FieldInfo In ty.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly)
                If fi.FieldType Is GetType(String) Then s &= " " & CStr(fi.GetValue(frm))
            Next
            ty = ty.BaseType
        End While
        Return s
    End Function

    ''' <summary>
    ''' Answers a message box or dialog with the button that carries this text.
    ''' </summary>
    Public Function Click(buttonText As String) As Action(Of Form)
        Return Sub(frm As Form)
                   For Each b As Button In AllControls(frm).OfType(Of Button)()
                       If b.Text.Replace("&", "") = buttonText Then
                           b.PerformClick()
                           Return
                       End If
                   Next
                   frm.Close()
               End Sub
    End Function

    ''' <summary>
    ''' Answers each dialog that has text boxes with the next answer: it goes into the boxes ("|"
    ''' between boxes, top to bottom) and OK is pressed, or Cancel for "&lt;cancel&gt;". Any other
    ''' dialog (a message) is closed.
    ''' </summary>
    Public Function Typing(ParamArray answers() As String) As Action(Of Form)
        Dim queue As New Queue(Of String)(answers)
        Return Sub(frm As Form)
                   Dim boxes = AllControls(frm).OfType(Of TextBox)().OrderBy(Function(b) b.Top).ToList()
                   If boxes.Count > 0 AndAlso queue.Count > 0 Then
                       Dim answer As String = queue.Dequeue()
                       Dim values() As String = answer.Split("|"c)
                       For i As Integer = 0 To Math.Min(values.Length, boxes.Count) - 1
                           boxes(i).Text = values(i)
                       Next
                       Click(If(answer = "<cancel>", "Cancel", "OK"))(frm)
                   Else
                       frm.Close()
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' A file name in a subfolder of a new folder, where the program's dialogs open (initdirimage,
    ''' initdirdata, and no default file name elsewhere): Mono's file dialog hangs when it closes
    ''' while it still makes thumbnails of the images in its folder.
    ''' </summary>
    Public Function TempFile(ext As String) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "mapwin-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "files"))
        initdirimage = dir : initdirdata = dir : defaultfilenameimage = "" : defaultfilenamedata = ""
        Return IO.Path.Combine(dir, "files", "map" & ext)
    End Function

    Public Function AllControls(parent As Control) As IEnumerable(Of Control)
        Dim found As New List(Of Control)
        For Each ctl As Control In parent.Controls
            found.Add(ctl)
            found.AddRange(AllControls(ctl))
        Next
        Return found
    End Function

End Module
