' The operator's jobs on the panel, each through Form1 and the controller stand-in.
Public Class PanelTests
    Implements IDisposable

    ''' <summary>
    ''' Each test stores its panel here, so Dispose can close it once the test is done, whatever
    ''' state the test left it in.
    ''' </summary>
    Private form As Form1

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The first test closes the form itself, and closing a shown form disposes it; this check
        ' keeps Dispose from closing it a second time.
        If Not form.IsDisposed Then form.Close()
    End Sub

    ' Start, connection and status

    <Fact>
    Public Sub StartShowsReadyControllerAndCloseDisconnects()
        form = Start()
        Assert.Equal("ready", form.TextBox_machineState.Text)
        Assert.Equal("X    0.000", form.TextBox_workPosX.Text)
        Assert.Equal("G0 G90", form.TextBox_gCodes.Text)
        Assert.Equal("M5 M9", form.TextBox_mCodes.Text)
        Assert.Equal("F0 S0 T0", form.TextBox_gCodeSettings.Text)
        Dim cnc As CncApi = Api(form)
        form.Close()
        Assert.False(cnc.IsServerConnected())
    End Sub

    <Fact>
    Public Sub MissingIniLeavesControllerUnconnected()
        ' Without Cnc.ini in the fresh folder, reading the ini file throws, and ConnectServer logs
        ' a message that names the file and leaves the controller not connected.
        form = Start(False)
        WaitFor(Function() form.ListBox_msgs.Items.Count > 0)
        Assert.Equal("not connected", form.TextBox_machineState.Text)
        Assert.Contains("Cnc.ini", CStr(form.ListBox_msgs.Items(0)))
        Assert.False(Api(form).IsServerConnected())
    End Sub

    ' Load, run, pause and reset

    <Fact>
    Public Sub LoadListsJobLinesAndBadWordFailsLoad()
        form = Start()
        Assert.Equal("", LoadJob(form, "G0 X1 (start)", "M30"))
        Assert.Equal({"G0 X1 (start)", "M30"}, form.ListBox_program.Items.Cast(Of String)())

        ' Q is a single letter with a value, but it belongs to no modal group, is not an axis, M6,
        ' M2, M30 or N, so the check rejects the word Q7 in the second line.
        Assert.Equal("Load job failed", LoadJob(form, "G0 X1", "G1 Q7"))
        Assert.Empty(form.ListBox_program.Items)
        WaitFor(Function() form.ListBox_msgs.Items.Count > 0)
        Assert.Equal("LoadJob failed: Q7 is not understood in line 2", form.ListBox_msgs.Items(0))
    End Sub

    <Fact>
    Public Sub RunMovesThroughJobHighlightingLinesAndEndsReady()
        form = Start()
        ' G91 and X10 share a line, and the new modal codes are applied before the axes move, so X
        ' becomes 10 + 10 = 20. The "; comment" line is empty once cut at the semicolon, and T2 M6
        ' stores 2 in variable 5008.
        LoadJob(form, "G0 X10 Y5", "G1 Z-2 F300 S1000 M3", "; comment", "G91 X10 M8", "T2 M6")
        Dim highlighted As New List(Of Integer)
        Run(form)
        WaitFor(Function()
                    If highlighted.LastOrDefault() <> form.ListBox_program.SelectedIndex Then highlighted.Add(form.ListBox_program.SelectedIndex)
                    Return form.TextBox_machineState.Text = "ready"
                End Function)
        Assert.Equal(4, highlighted.Last())
        Assert.True(highlighted.Count > 2)
        Assert.Equal(highlighted.OrderBy(Function(i) i), highlighted)
        Assert.Equal("X   20.000", form.TextBox_workPosX.Text)
        Assert.Equal("Y    5.000", form.TextBox_workPosY.Text)
        Assert.Equal("Z   -2.000", form.TextBox_workPosZ.Text)
        Assert.Equal("G1 G91", form.TextBox_gCodes.Text)
        Assert.Equal("M3 M8", form.TextBox_mCodes.Text)
        Assert.Equal("F300 S1000 T2", form.TextBox_gCodeSettings.Text)
        Assert.Equal(2, Api(form).GetVariable(5008))
    End Sub

    <Fact>
    Public Sub PauseHoldsJobAndPauseAgainGoesOn()
        form = Start()
        ' Five lines take about 1000 ms, so the pause lands before X5 has run.
        LoadJob(form, "X1", "X2", "X3", "X4", "X5")
        Run(form)
        form.Button_pause.PerformClick()
        Assert.True(WaitFor(Function() form.TextBox_machineState.Text = "paused"))
        Dim line As Integer = form.ListBox_program.SelectedIndex
        Dim x As String = form.TextBox_workPosX.Text
        ' 600 ms is the time of three lines, so an unpaused job would have moved on.
        Poll(600)
        Assert.Equal(x, form.TextBox_workPosX.Text)
        Assert.Equal(line, form.ListBox_program.SelectedIndex)
        Assert.NotEqual("X    5.000", x)

        ' Pause on a paused job resumes it, and the job then runs to its last line.
        form.Button_pause.PerformClick()
        Assert.True(WaitFor(Function() form.TextBox_machineState.Text = "ready"))
        Assert.Equal("X    5.000", form.TextBox_workPosX.Text)
    End Sub

    <Fact>
    Public Sub ResetStopsJobAndSwitchesSpindleOn()
        form = Start()
        LoadJob(form, "X1 M3", "X2", "X3", "X4", "X5")
        Run(form)
        form.Button_reset.PerformClick()
        ' 1200 ms is longer than the 1000 ms that the five lines would need, so a job that Reset
        ' did not stop would have reached X5.
        Poll(1200)
        Assert.Equal("ready", form.TextBox_machineState.Text)
        Assert.NotEqual("X    5.000", form.TextBox_workPosX.Text)
        Assert.Equal("M5 M9", form.TextBox_mCodes.Text)
        Assert.Equal(1, Api(form).GetIOStatus(eCncIOID.CNC_IO_SPINDLE_ON).value)
    End Sub

    ' Jog and MDI

    <Fact>
    Public Sub HeldJogButtonMovesItsAxisUntilReleased()
        form = Start()
        Press(form.Button_jogMinZ, True)
        WaitFor(Function() form.TextBox_machineState.Text = "jogging" And form.TextBox_workPosZ.Text <> "Z    0.000")
        Press(form.Button_jogMinZ, False)
        WaitFor(Function() form.TextBox_machineState.Text = "ready")
        Dim z As Double = Api(form).GetProgramPos().z
        Threading.Thread.Sleep(300)
        Assert.True(z < 0)
        ' On release, StopJog adds the jogged distance to the position and sets the speed to 0, so
        ' Z stays the same through the sleep.
        Assert.Equal(z, Api(form).GetProgramPos().z)
        Assert.Equal("X    0.000", form.TextBox_workPosX.Text)
    End Sub

    <Fact>
    Public Sub ExecuteMdiMovesOrReportsWordNotUnderstood()
        form = Start()
        form.MdiCmd.Text = "G1 X12.5 Z-3 F300"
        ' RunSingleLine only queues the line, so the box reports completion before the line runs
        ' and before any error is known.
        Assert.Equal("RunSingleLine completed", Answer(AddressOf form.ExecuteMDI.PerformClick))
        WaitFor(Function() form.TextBox_gCodes.Text = "G1 G90")
        Assert.Equal("X   12.500", form.TextBox_workPosX.Text)
        Assert.Equal("Z   -3.000", form.TextBox_workPosZ.Text)
        Assert.Equal("F300 S0 T0", form.TextBox_gCodeSettings.Text)

        form.MdiCmd.Text = "Q7"
        Assert.Equal("RunSingleLine completed", Answer(AddressOf form.ExecuteMDI.PerformClick))
        WaitFor(Function() form.ListBox_msgs.Items.Count > 0)
        Assert.Equal("Q7 is not understood in line 1", form.ListBox_msgs.Items(0))
    End Sub

    ' Interpreter dialog and tool data

    <Theory>
    <InlineData(True, "20", "X   20.000")>
    <InlineData(False, "20", "X    0.000")>
    <InlineData(True, "2O", "X    0.000")>
    Public Sub InterpreterDialogSetsVariablesOnOkOnly(ByVal ok As Boolean, ByVal width As String, ByVal x As String)
        form = Start()
        ' Variables are read only when a line runs, so the job loads although #1000 and #1001 are
        ' unset.
        LoadJob(form, "dialog ""Set size"" ""width"" 1000 ""height"" 1001", "G0 X#1000 Y#1001")
        Dim shown As New List(Of String)
        Answer(Sub()
                   form.Button_runJob.PerformClick()
                   WaitFor(Function() shown.Count > 0 And form.TextBox_machineState.Text = If(ok, "ready", "paused"))
               End Sub,
               Sub(dialog)
                   Dim box As IntDialog = CType(dialog, IntDialog)
                   shown.Add(box.Text)
                   shown.AddRange(box.Controls.OfType(Of Control)().Where(Function(c) c.Visible And c.Name.StartsWith("IntDialogPar")).Select(Function(c) c.Name & "=" & c.Text))
                   box.IntDialogParVal1.Text = width
                   box.IntDialogParVal2.Text = "30"
                   If ok Then box.OK_Button.PerformClick() Else box.Cancel_Button.PerformClick()
               End Sub)
        Assert.Equal("Set size", shown(0))
        ' Seven entries are the dialog's title plus a name, a number and a value field for each of
        ' the two variables.
        Assert.Equal(7, shown.Count)
        Assert.Contains("IntDialogParName2=height", shown)
        Assert.Contains("IntDialogParNumber1=1000", shown)
        Assert.Contains("IntDialogParVal1=0", shown)
        ' The third row types the letter O. The test expects width to stay 0 while height is still
        ' stored as 30 and the job runs to ready.
        Assert.Equal(x, form.TextBox_workPosX.Text)
        Assert.Equal(If(ok, "Y   30.000", "Y    0.000"), form.TextBox_workPosY.Text)
        Assert.Equal(If(ok, 30, 0), Api(form).GetVariable(1001))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ChangeTooldataSavesCurrentToolsZOffset(ByVal writable As Boolean)
        form = Start()
        ' A folder with the table's name makes writing the table throw, so SaveIniFile returns an
        ' error.
        If Not writable Then Directory.CreateDirectory("cnc_tool.tbl")
        form.MdiCmd.Text = "T3 M6"
        Answer(AddressOf form.ExecuteMDI.PerformClick)
        ' PerformClick does nothing on a hidden button.
        form.Test.Visible = True
        Dim said As String = Answer(AddressOf form.Test.PerformClick)
        If writable Then
            Assert.Equal("save in file was succesfull", said)
            ' The fresh folder had no tool table, so the saved file holds only tool 3.
            Assert.Equal({"3 1.234"}, File.ReadAllLines("cnc_tool.tbl"))
        Else
            Assert.Equal("save ini file failed", said)
        End If
    End Sub
End Class
