' Helpers that drive the panel as an operator does, under Mono and Xvfb.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module Panel

    ''' <summary>
    ''' This starts Form1 as the program does, in a folder of its own that holds a copy of Cnc.ini
    ''' unless withIni is False, and waits for its first poll.
    ''' </summary>
    Function Start(Optional ByVal withIni As Boolean = True) As Form1
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        If withIni Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Cnc.ini"), "Cnc.ini")
        Dim form As New Form1
        form.Show()
        WaitFor(Function() form.TextBox_machineState.Text <> "")
        Return form
    End Function

    ' The panel's own connection to the controller
    Function Api(ByVal form As Form1) As CncApi
        Return CType(GetType(Form1).GetField("cncapi", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), CncApi)
    End Function

    ' This lets the panel poll until done holds, for 10 seconds at the most
    Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While Not done() And clock.ElapsedMilliseconds < 10000
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

    ' This lets the panel poll for ms milliseconds
    Sub Poll(ByVal ms As Integer)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        WaitFor(Function() clock.ElapsedMilliseconds >= ms)
    End Sub

    ''' <summary>
    ''' This does action. A message box that it shows is closed and its text returned; any other
    ''' form that it opens is handed to respond.
    ''' </summary>
    Function Answer(ByVal action As Action, Optional ByVal respond As Action(Of Form) = Nothing) As String
        Dim said As String = ""
        Dim answered As Form = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                   Dim text As FieldInfo = shown.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If text IsNot Nothing Then
                                       said = CStr(text.GetValue(shown))
                                       shown.Close()
                                   ElseIf Not TypeOf shown Is Form1 And shown IsNot answered Then
                                       answered = shown
                                       respond(shown)
                                   End If
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return said
    End Function

    ''' <summary>
    ''' This writes a job into the panel's folder and loads it with the Load button, picking it in the
    ''' file dialog. It returns what a message box said.
    ''' </summary>
    Function LoadJob(ByVal form As Form1, ByVal ParamArray lines() As String) As String
        File.WriteAllLines("job.cnc", lines)
        Return Answer(AddressOf form.Button_loadJob.PerformClick,
                      Sub(dialog)
                          dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) And c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path.GetFullPath("job.cnc")
                          dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                      End Sub)
    End Function

    ' This presses Run and waits until the panel shows the job running
    Sub Run(ByVal form As Form1)
        form.Button_runJob.PerformClick()
        WaitFor(Function() form.TextBox_machineState.Text = "running")
    End Sub

    ' This presses (down) or releases a button with the mouse
    Sub Press(ByVal button As Button, ByVal down As Boolean)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        GetType(Control).GetMethod(If(down, "OnMouseDown", "OnMouseUp"), BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {args})
    End Sub
End Module
