' Stand-in for the controller's API and for the controller (a device) behind it. It reads the ini
' file, interprets jobs and MDI lines of a small job language (see README.md) on its own clock and
' keeps the machine's state: position, modal codes, variables, outputs and the tool table.
Public Class CncApi

    ' Time that one line takes on the stand-in's clock
    Private Const LINE_MS As Integer = 200

    ' Modal groups: motion, distance, spindle, coolant, then the F, S and T words
    Private Shared ReadOnly GROUPS() As String = {"G0 G1", "G90 G91", "M3 M4 M5", "M7 M8 M9", "F", "S", "T"}

    Private clock As Stopwatch = Stopwatch.StartNew()
    Private connected As Boolean = False
    Private state As eCncState = eCncState.CNCST_NOT_CONNECTED
    Private logFifo As New Queue(Of CncLogMessage)
    Private settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private toolTableFile As String
    Private tools As New Dictionary(Of Integer, CncTool)
    Private variables As New Dictionary(Of Integer, Double)
    Private outputs As New Dictionary(Of eCncIOID, Integer)
    Private toolChangeNoHalt As Integer = 1

    ' The loaded job, and the lines that run now: the job or one MDI line
    Private jobLines As New List(Of String)
    Private program As List(Of String) = jobLines
    Private findIndex As Integer = 0
    Private nextLine As Integer = 0
    Private execLine As Integer = 0
    Private lineDue As Long = 0

    ' Program position, modal codes, and the speed (units per ms) and start time of jogging axes
    Private pos(2) As Double
    Private modal() As String = {"G0", "G90", "M5", "M9", "F0", "S0", "T0"}
    Private jogSpeed(2) As Double
    Private jogStart(2) As Long

    ''' <summary>
    ''' This reads the ini file and the tool table it names. A file that can't be read leaves the
    ''' controller unconnected.
    ''' </summary>
    Public Function ConnectServer(ByVal iniFile As String) As eCncRC
        Try
            For Each ln As String In File.ReadAllLines(iniFile)
                Dim eq As Integer = ln.IndexOf("=")
                If eq > 0 And Not ln.TrimStart().StartsWith(";") Then
                    settings(ln.Substring(0, eq).Trim()) = ln.Substring(eq + 1).Trim().Trim(""""c)
                End If
            Next
        Catch ex As Exception
            Log("ConnectServer failed, cannot read " & iniFile & ": " & ex.Message)
            Return eCncRC.CNCRC_ERROR
        End Try

        ' The tool table lies beside the ini file, one "tool zOffset" line per tool
        If settings.ContainsKey("ToolTableFile") Then
            toolTableFile = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(iniFile)), settings("ToolTableFile"))
            If File.Exists(toolTableFile) Then
                For Each ln As String In File.ReadAllLines(toolTableFile)
                    Dim parts() As String = ln.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If parts.Length = 2 Then tools(CInt(parts(0))) = New CncTool With {.zOffset = Val(parts(1))}
                Next
            End If
        End If
        connected = True
        state = eCncState.CNCST_READY
        Return eCncRC.CNCRC_OK
    End Function

    Public Function IsServerConnected() As Boolean
        Return connected
    End Function

    Public Sub DisconnectServer()
        Reset()
        connected = False
        state = eCncState.CNCST_NOT_CONNECTED
    End Sub

    Public Sub SetToolChangeNoHalt(ByVal noHalt As Integer)
        toolChangeNoHalt = noHalt
    End Sub

    ''' <summary>
    ''' This stops the job, the MDI line, all jogging axes and the spindle and coolant, and leaves
    ''' the state ready, absolute and in rapid motion.
    ''' </summary>
    Public Function Reset() As eCncRC
        If Not connected Then Return eCncRC.CNCRC_ERROR
        For axis As Integer = 0 To 2
            StopJog(axis)
        Next
        modal = {"G0", "G90", "M5", "M9", modal(4), modal(5), modal(6)}
        state = eCncState.CNCST_READY
        Return eCncRC.CNCRC_OK
    End Function

    ''' <summary>
    ''' This reads a job and checks all its lines. A job that loads replaces the last one.
    ''' </summary>
    Public Function LoadJob(ByVal fileName As String) As eCncRC
        Dim lines() As String
        Try
            lines = File.ReadAllLines(fileName)
        Catch ex As Exception
            Log("LoadJob failed, cannot read " & fileName & ": " & ex.Message)
            Return eCncRC.CNCRC_ERROR
        End Try
        For i As Integer = 0 To lines.Length - 1
            Dim word As String = RunLine(lines(i), False)
            If word IsNot Nothing Then
                Log("LoadJob failed: " & word & " is not understood in line " & (i + 1))
                Return eCncRC.CNCRC_ERROR
            End If
        Next
        jobLines = New List(Of String)(lines)
        RewindJob()
        Return eCncRC.CNCRC_OK
    End Function

    ' Past the last line, end of job is reported with an empty line
    Public Sub FindFirstJobLine(ByRef line As String, ByRef endOfJob As Boolean, ByRef lineNr As Integer)
        findIndex = 0
        FindNextJobLine(line, endOfJob)
        lineNr = If(endOfJob, 0, 1)
    End Sub

    Public Sub FindNextJobLine(ByRef line As String, ByRef endOfJob As Boolean)
        endOfJob = findIndex >= jobLines.Count
        line = If(endOfJob, "", jobLines(findIndex))
        findIndex += 1
    End Sub

    Public Sub RewindJob()
        program = jobLines
        nextLine = 0
        execLine = 0
    End Sub

    Public Sub RunOrResumeJob()
        Advance()
        If state <> eCncState.CNCST_READY And state <> eCncState.CNCST_PAUSED Then Return
        state = eCncState.CNCST_RUNNING
        lineDue = clock.ElapsedMilliseconds
    End Sub

    ' This pauses a running job, or continues a paused one
    Public Sub PauseJob()
        Advance()
        If state = eCncState.CNCST_RUNNING Then
            state = eCncState.CNCST_PAUSED
        ElseIf state = eCncState.CNCST_PAUSED Then
            RunOrResumeJob()
        End If
    End Sub

    ' Only continuous jogging is modelled: the axis moves until StopJog
    Public Sub StartJog(ByVal axis As eCncAxisIndex, ByVal direction As Double, ByVal velocityFactor As Double, ByVal continuous As Integer)
        If state <> eCncState.CNCST_READY And state <> eCncState.CNCST_JOGGING Then Return
        StopJog(axis)
        ' JogSpeed in the ini file is in units per minute
        jogSpeed(axis) = Math.Sign(direction) * velocityFactor * Val(settings("JogSpeed")) / 60000
        jogStart(axis) = clock.ElapsedMilliseconds
        state = eCncState.CNCST_JOGGING
    End Sub

    Public Sub StopJog(ByVal axis As eCncAxisIndex)
        pos(axis) = Jogged(axis)
        jogSpeed(axis) = 0
        If state = eCncState.CNCST_JOGGING And jogSpeed.All(Function(v) v = 0) Then state = eCncState.CNCST_READY
    End Sub

    Public Function GetProgramPos() As CncPosition
        Advance()
        Return New CncPosition With {.x = Jogged(0), .y = Jogged(1), .z = Jogged(2)}
    End Function

    ' 1-based number of the executing line, 0 before the first
    Public Function GetCurExecLine() As Integer
        Advance()
        Return execLine
    End Function

    Public Function GetCurrentGcodesText() As String
        Advance()
        Return modal(0) & " " & modal(1)
    End Function

    Public Function GetCurrentMcodesText() As String
        Advance()
        Return modal(2) & " " & modal(3)
    End Function

    Public Function GetCurrentGCodeSettings() As String
        Advance()
        Return String.Join(" ", modal, 4, 3)
    End Function

    ' "ready", "running", "paused", "jogging" or "not connected", from the state's name
    Public Function GetStateText() As String
        Advance()
        Return state.ToString().Substring(6).Replace("_", " ").ToLower()
    End Function

    Public Function GetState() As eCncState
        Advance()
        Return state
    End Function

    ' This hands out the queued messages one per call, oldest first
    Public Function LogFifoGet(ByRef message As CncLogMessage) As Boolean
        Advance()
        If logFifo.Count = 0 Then Return False
        message = logFifo.Dequeue()
        Return True
    End Function

    ' No Advance here: RunLine reads variables while Advance runs a line
    Public Function GetVariable(ByVal number As Integer) As Double
        Dim value As Double = 0
        variables.TryGetValue(number, value)
        Return value
    End Function

    Public Sub SetVariable(ByVal number As Integer, ByVal value As Double)
        variables(number) = value
    End Sub

    ' An output gives back the value it was set to; an input reads 0
    Public Function GetIOStatus(ByVal id As eCncIOID) As CncIOPort
        Dim port As New CncIOPort
        outputs.TryGetValue(id, port.value)
        Return port
    End Function

    Public Sub SetOutput(ByVal id As eCncIOID, ByVal value As Integer)
        outputs(id) = value
    End Sub

    Public Function GetToolData(ByVal toolNr As Integer) As CncTool
        Dim tool As New CncTool
        tools.TryGetValue(toolNr, tool)
        Return tool
    End Function

    Public Sub SetToolData(ByVal toolNr As Integer, ByVal tool As CncTool)
        tools(toolNr) = tool
    End Sub

    ''' <summary>
    ''' This writes the tool table back to the file that the ini file names.
    ''' </summary>
    Public Function SaveIniFile() As eCncRC
        Try
            File.WriteAllLines(toolTableFile, tools.Select(Function(t) t.Key & " " & t.Value.zOffset.ToString(CultureInfo.InvariantCulture)))
        Catch ex As Exception
            Log("SaveIniFile failed: " & ex.Message)
            Return eCncRC.CNCRC_ERROR
        End Try
        Return eCncRC.CNCRC_OK
    End Function

    ' This runs one line of the job language as a one-line job. An empty line does nothing.
    Public Sub RunSingleLine(ByVal text As String)
        If state <> eCncState.CNCST_READY Or text.Trim() = "" Then Return
        program = New List(Of String) From {text}
        nextLine = 0
        state = eCncState.CNCST_RUNNING
        lineDue = clock.ElapsedMilliseconds
    End Sub

    ' The position of an axis, with the distance it has jogged since StartJog
    Private Function Jogged(ByVal axis As Integer) As Double
        Return pos(axis) + jogSpeed(axis) * (clock.ElapsedMilliseconds - jogStart(axis))
    End Function

    Private Sub Log(ByVal text As String)
        logFifo.Enqueue(New CncLogMessage With {.ErrorClass = eCncErrorClass.CNCEC_ERROR, .Text = text})
    End Sub

    ''' <summary>
    ''' This runs the lines that are due on the stand-in's clock, one every LINE_MS, and makes the
    ''' state ready after the last one.
    ''' </summary>
    Private Sub Advance()
        While state = eCncState.CNCST_RUNNING AndAlso clock.ElapsedMilliseconds >= lineDue
            If nextLine >= program.Count Then
                state = eCncState.CNCST_READY
            Else
                execLine = nextLine + 1
                nextLine += 1
                lineDue += LINE_MS
                ' Only a G or M word whose value comes from a variable can fail here
                Dim word As String = RunLine(program(execLine - 1), True)
                If word IsNot Nothing Then
                    Log(word & " is not understood in line " & execLine)
                    state = eCncState.CNCST_READY
                End If
            End If
        End While
    End Sub

    ''' <summary>
    ''' This checks one line of the job language and, with execute, runs it. It returns the word that
    ''' is not understood, or Nothing.
    ''' </summary>
    Private Function RunLine(ByVal text As String, ByVal execute As Boolean) As String
        text = Regex.Replace(text, "\(.*?\)", "").Split(";"c)(0).Trim()
        If text.StartsWith("dialog", StringComparison.OrdinalIgnoreCase) Then Return RunDialog(text, execute)

        Dim newModal() As String = CType(modal.Clone(), String())
        Dim target() As Double = {Double.NaN, Double.NaN, Double.NaN}
        Dim toolChange As Boolean = False
        Dim programEnd As Boolean = False
        For Each m As Match In Regex.Matches(text, "(?<l>[A-Za-z]+)\s*(?<v>#\d+|[-+]?\d*\.?\d+)?|\S+")
            Dim l As String = m.Groups("l").Value.ToUpper()
            Dim v As String = m.Groups("v").Value
            If l.Length <> 1 Or v = "" Then Return m.Value
            ' A variable's value is known only when the line runs
            If v.StartsWith("#") And Not execute Then Continue For
            Dim value As Double = If(v.StartsWith("#"), GetVariable(CInt(v.Substring(1))), Double.Parse(v, CultureInfo.InvariantCulture))
            Dim code As String = l & value.ToString(CultureInfo.InvariantCulture)
            Dim g As Integer = Array.FindIndex(GROUPS, Function(grp) grp = l Or grp.Split(" "c).Contains(code))
            If g >= 0 Then
                newModal(g) = code
            ElseIf "XYZ".Contains(l) Then
                target("XYZ".IndexOf(l)) = value
            ElseIf code = "M6" Then
                toolChange = True
            ElseIf code = "M2" Or code = "M30" Then
                programEnd = True
            ElseIf l <> "N" Then
                Return m.Value
            End If
        Next
        If Not execute Then Return Nothing

        modal = newModal
        For axis As Integer = 0 To 2
            If Not Double.IsNaN(target(axis)) Then pos(axis) = If(modal(1) = "G91", pos(axis), 0) + target(axis)
        Next
        ' M6 changes to the tool of the T word; without NoHalt the job waits until it is resumed
        If toolChange Then
            variables(5008) = Val(modal(6).Substring(1))
            If toolChangeNoHalt = 0 Then state = eCncState.CNCST_PAUSED
        End If
        If programEnd Then state = eCncState.CNCST_READY
        Return Nothing
    End Function

    ''' <summary>
    ''' dialog "text" "name" n ["name" n ...] pauses the job and asks the operator for up to seven
    ''' variables.
    ''' </summary>
    Private Function RunDialog(ByVal text As String, ByVal execute As Boolean) As String
        Dim tokens As MatchCollection = Regex.Matches(text.Substring(6), """(?<q>[^""]*)""|\S+")
        Dim names() As String = {"", "", "", "", "", "", ""}
        Dim numbers(6) As Integer
        If tokens.Count Mod 2 = 0 OrElse tokens.Count > 15 OrElse Not tokens(0).Groups("q").Success Then Return "dialog"
        For k As Integer = 0 To tokens.Count \ 2 - 1
            names(k) = tokens(2 * k + 1).Groups("q").Value
            If Not tokens(2 * k + 1).Groups("q").Success Or Not Integer.TryParse(tokens(2 * k + 2).Value, numbers(k)) Then Return "dialog"
        Next
        If Not execute Then Return Nothing

        Dim msg As New CncLogMessage With {.ErrorClass = eCncErrorClass.CNCEC_INFORMATION_WITH_PARAMETER, .Text = tokens(0).Groups("q").Value}
        msg.Par1Name = names(0) : msg.Par1Number = numbers(0)
        msg.Par2Name = names(1) : msg.Par2Number = numbers(1)
        msg.Par3Name = names(2) : msg.Par3Number = numbers(2)
        msg.Par4Name = names(3) : msg.Par4Number = numbers(3)
        msg.Par5Name = names(4) : msg.Par5Number = numbers(4)
        msg.Par6Name = names(5) : msg.Par6Number = numbers(5)
        msg.Par7Name = names(6) : msg.Par7Number = numbers(6)
        logFifo.Enqueue(msg)
        state = eCncState.CNCST_PAUSED
        Return Nothing
    End Function
End Class
