Imports Cnc


''' <summary>
''' This is the operator panel. It holds one CncApi connection, polls the controller every 100 ms,
''' and forwards button actions to it.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' This is created in Form1_Load. Every handler assumes Load has already run.
    ''' </summary>
    Private cncapi As CncApi


    ''' <summary>
    ''' This connects using Cnc.ini, starts polling, applies the default tool change setting and
    ''' resets the controller.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Create instance of CncAPi
        cncapi = New CncApi()

        ' Connect to CNC-Machine described in ini file
        cncapi.ConnectServer("Cnc.ini")

        ' Start the timer
        Timer1.Interval = 100
        ' Timer1 is a Windows Forms timer, so its Tick runs on the UI thread and cannot fire
        ' before this Load handler returns. The tool change setting and Reset below are therefore
        ' done before the first poll.
        Timer1.Enabled = True
        Timer1.Start()

        ' Set ToolChange parameters to default value
        cncapi.SetToolChangeNoHalt(1)

        cncapi.Reset()

    End Sub

 
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disconnect is called only while a server connection exists.
        If cncapi.IsServerConnected() = True Then
            cncapi.DisconnectServer()
        End If
    End Sub

    ''' <summary>
    ''' This stops any job, lets the operator pick a file, loads it into the controller and lists
    ''' its lines.
    ''' </summary>
    Private Sub Button_loadJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_loadJob.Click
        Dim fileName As String
        Dim ln As String = ""
        Dim bError As Boolean = True
        Dim lineNr As Integer = 0

        ' Set filter in open file dialog
        OpenFileDialog1.Filter = "cnc files (*.cnc)|*.cnc|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        ' Stop job (if any is running (ignore return value))
        Dim rc As eCncRC = cncapi.Reset()

        ' Reset has already run at this point, so a running job is stopped even when the dialog is
        ' cancelled.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then ' file selected

            ' Read selected file
            fileName = OpenFileDialog1.FileName

            ' First empty our list box
            ListBox_program.Items.Clear()

            ' Load CNC file
            rc = cncapi.LoadJob(fileName)
            ' On a failed load the program list is left empty.
            If rc <> eCncRC.CNCRC_OK Then
                MessageBox.Show("Load job failed")
                Return
            End If

            ' Load all lines into list box
            cncapi.FindFirstJobLine(ln, bError, lineNr)
            ' If the first line cannot be read, the list stays empty because it was cleared above.
            If bError = False Then
                ListBox_program.Items.Add(ln)
            Else
                Return
            End If

            While bError = False
                cncapi.FindNextJobLine(ln, bError)
                If bError = False Then ListBox_program.Items.Add(ln)
            End While

        End If
    End Sub

    ''' <summary>
    ''' This restarts the loaded job from the beginning.
    ''' </summary>
    Private Sub Button_runJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_runJob.Click
        ' Reset and rewind come before the run so the job starts from its first line.
        cncapi.Reset()
        ' Rewind our job
        cncapi.RewindJob()
        ' Start it
        cncapi.RunOrResumeJob()

    End Sub

    ' Motion control
    Private Sub Button_jogMinX_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogMinX.MouseDown
        ' Convert.ToInt32(True) gives 1, not the -1 that CInt(True) gives in Visual Basic, so the
        ' flag reaches the controller as 1.
        cncapi.StartJog(eCncAxisIndex.CNCAXIS_X, -1.0, 1.0, Convert.ToInt32(True))
    End Sub

    ''' <summary>
    ''' Jogging lasts only while the button is held. Releasing it stops the axis.
    ''' </summary>
    Private Sub Button_jogMinX_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogMinX.MouseUp
        cncapi.StopJog(eCncAxisIndex.CNCAXIS_X)
    End Sub

    Private Sub Button_jogPlusX_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogPlusX.MouseDown
        cncapi.StartJog(eCncAxisIndex.CNCAXIS_X, 1.0, 1.0, Convert.ToInt32(True))
    End Sub

    Private Sub Button_jogPlusX_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogPlusX.MouseUp
        cncapi.StopJog(eCncAxisIndex.CNCAXIS_X)
    End Sub

    Private Sub Button_jogMinY_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogMinY.MouseDown
        cncapi.StartJog(eCncAxisIndex.CNCAXIS_Y, -1.0, 1.0, Convert.ToInt32(True))
    End Sub

    Private Sub Button_jogMinY_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogMinY.MouseUp
        cncapi.StopJog(eCncAxisIndex.CNCAXIS_Y)
    End Sub

    Private Sub Button_jogPlusY_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogPlusY.MouseDown
        cncapi.StartJog(eCncAxisIndex.CNCAXIS_Y, 1.0, 1.0, Convert.ToInt32(True))
    End Sub

    Private Sub Button_jogPlusY_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogPlusY.MouseUp
        cncapi.StopJog(eCncAxisIndex.CNCAXIS_Y)
    End Sub

    Private Sub Button_jogMinZ_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogMinZ.MouseDown
        cncapi.StartJog(eCncAxisIndex.CNCAXIS_Z, -1.0, 1.0, Convert.ToInt32(True))
    End Sub

    Private Sub Button_jogMinZ_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogMinZ.MouseUp
        cncapi.StopJog(eCncAxisIndex.CNCAXIS_Z)
    End Sub

    Private Sub Button_jogPlusZ_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogPlusZ.MouseDown
        cncapi.StartJog(eCncAxisIndex.CNCAXIS_Z, 1.0, 1.0, Convert.ToInt32(True))
    End Sub

    Private Sub Button_jogPlusZ_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_jogPlusZ.MouseUp
        cncapi.StopJog(eCncAxisIndex.CNCAXIS_Z)
    End Sub

    ' Callback function to receive logfifo messages
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Structure to receive messages
        Dim logMessage As CncLogMessage
        Dim actLine, cntProgLines As Integer
        Dim bMsg As Boolean
        ' This is the program (work) position, not the machine position.
        Dim CncPosition As CncPosition = cncapi.GetProgramPos()
        bMsg = False

        ' The value has three decimals and is padded to 8 characters, so -12.5 is shown as "X  -12.500".
        TextBox_workPosX.Text = String.Format("X {0,8:0.000}", CncPosition.x)
        TextBox_workPosY.Text = String.Format("Y {0,8:0.000}", CncPosition.y)
        TextBox_workPosZ.Text = String.Format("Z {0,8:0.000}", CncPosition.z)


        actLine = cncapi.GetCurExecLine()
        cntProgLines = ListBox_program.Items.Count

        If actLine = 0 Then actLine = 1

        ' Setting SelectedIndex beyond Items.Count - 1 throws ArgumentOutOfRangeException, so only
        ' line numbers that fall inside the listed program are selected. With no job loaded the
        ' list is empty and nothing is selected.
        If actLine <= cntProgLines Then                       ' Very important!!!
            ListBox_program.SelectedIndex = actLine - 1
        End If

        ' Get and show GCodes
        TextBox_gCodes.Text = cncapi.GetCurrentGcodesText()

        ' Get and show MCodes
        TextBox_mCodes.Text = cncapi.GetCurrentMcodesText()

        ' Get and show Modal GCodes
        TextBox_gCodeSettings.Text = cncapi.GetCurrentGCodeSettings()

        ' Get and show machine state
        TextBox_machineState.Text = cncapi.GetStateText()

        ' Check if there is a new logfifo message
        bMsg = cncapi.LogFifoGet(logMessage)
        ' All queued log messages are drained on every tick, so messages do not pile up between
        ' 100 ms ticks.
        While bMsg = True
            ' Have we received an information message with parameters?
            ' Then we show an input dialog
            If (logMessage.ErrorClass = eCncErrorClass.CNCEC_INFORMATION_WITH_PARAMETER) Then
                ' Show Dialog
                Dim inputBox As IntDialog = New IntDialog
                inputBox.IntDialogParName1.Text = logMessage.Par1Name
                inputBox.IntDialogParName2.Text = logMessage.Par2Name
                inputBox.IntDialogParName3.Text = logMessage.Par3Name
                inputBox.IntDialogParName4.Text = logMessage.Par4Name
                inputBox.IntDialogParName5.Text = logMessage.Par5Name
                inputBox.IntDialogParName6.Text = logMessage.Par6Name
                inputBox.IntDialogParName7.Text = logMessage.Par7Name

                inputBox.IntDialogParNumber1.Text = logMessage.Par1Number.ToString()
                inputBox.IntDialogParNumber2.Text = logMessage.Par2Number.ToString()
                inputBox.IntDialogParNumber3.Text = logMessage.Par3Number.ToString()
                inputBox.IntDialogParNumber4.Text = logMessage.Par4Number.ToString()
                inputBox.IntDialogParNumber5.Text = logMessage.Par5Number.ToString()
                inputBox.IntDialogParNumber6.Text = logMessage.Par6Number.ToString()
                inputBox.IntDialogParNumber7.Text = logMessage.Par7Number.ToString()
                ' The current variable values are shown so the operator edits them rather than
                ' typing them from scratch.
                inputBox.IntDialogParVal1.Text = cncapi.GetVariable(logMessage.Par1Number).ToString()
                inputBox.IntDialogParVal2.Text = cncapi.GetVariable(logMessage.Par2Number).ToString()
                inputBox.IntDialogParVal3.Text = cncapi.GetVariable(logMessage.Par3Number).ToString()
                inputBox.IntDialogParVal4.Text = cncapi.GetVariable(logMessage.Par4Number).ToString()
                inputBox.IntDialogParVal5.Text = cncapi.GetVariable(logMessage.Par5Number).ToString()
                inputBox.IntDialogParVal6.Text = cncapi.GetVariable(logMessage.Par6Number).ToString()
                inputBox.IntDialogParVal7.Text = cncapi.GetVariable(logMessage.Par7Number).ToString()

                ' A parameter number of 0 marks an unused slot. Its name, number and value boxes
                ' are hidden.
                If logMessage.Par1Number = 0 Then
                    inputBox.IntDialogParName1.Hide()
                    inputBox.IntDialogParNumber1.Hide()
                    inputBox.IntDialogParVal1.Hide()
                End If
                If logMessage.Par2Number = 0 Then
                    inputBox.IntDialogParName2.Hide()
                    inputBox.IntDialogParNumber2.Hide()
                    inputBox.IntDialogParVal2.Hide()
                End If
                If logMessage.Par3Number = 0 Then
                    inputBox.IntDialogParName3.Hide()
                    inputBox.IntDialogParNumber3.Hide()
                    inputBox.IntDialogParVal3.Hide()
                End If
                If logMessage.Par4Number = 0 Then
                    inputBox.IntDialogParName4.Hide()
                    inputBox.IntDialogParNumber4.Hide()
                    inputBox.IntDialogParVal4.Hide()
                End If
                If logMessage.Par5Number = 0 Then
                    inputBox.IntDialogParName5.Hide()
                    inputBox.IntDialogParNumber5.Hide()
                    inputBox.IntDialogParVal5.Hide()
                End If
                If logMessage.Par6Number = 0 Then
                    inputBox.IntDialogParName6.Hide()
                    inputBox.IntDialogParNumber6.Hide()
                    inputBox.IntDialogParVal6.Hide()
                End If
                If logMessage.Par7Number = 0 Then
                    inputBox.IntDialogParName7.Hide()
                    inputBox.IntDialogParNumber7.Hide()
                    inputBox.IntDialogParVal7.Hide()
                End If

                inputBox.Text = logMessage.Text
                inputBox.ShowDialog()

                Select Case inputBox.DialogResult
                    Case System.Windows.Forms.DialogResult.OK
                        ' Write back input data into global paramater list
                        ' Double.TryParse uses the current culture. A value that is not a number is
                        ' not written, so its variable keeps its value, and the job still goes on.
                        Dim parVal As Double
                        If Double.TryParse(inputBox.IntDialogParVal1.Text, parVal) Then cncapi.SetVariable(logMessage.Par1Number, parVal)
                        If Double.TryParse(inputBox.IntDialogParVal2.Text, parVal) Then cncapi.SetVariable(logMessage.Par2Number, parVal)
                        If Double.TryParse(inputBox.IntDialogParVal3.Text, parVal) Then cncapi.SetVariable(logMessage.Par3Number, parVal)
                        If Double.TryParse(inputBox.IntDialogParVal4.Text, parVal) Then cncapi.SetVariable(logMessage.Par4Number, parVal)
                        If Double.TryParse(inputBox.IntDialogParVal5.Text, parVal) Then cncapi.SetVariable(logMessage.Par5Number, parVal)
                        If Double.TryParse(inputBox.IntDialogParVal6.Text, parVal) Then cncapi.SetVariable(logMessage.Par6Number, parVal)
                        If Double.TryParse(inputBox.IntDialogParVal7.Text, parVal) Then cncapi.SetVariable(logMessage.Par7Number, parVal)
                        ' Contiue machining
                        cncapi.RunOrResumeJob()
                    ' On Cancel no values are written back and RunOrResumeJob is not called.
                    Case System.Windows.Forms.DialogResult.Cancel
                    Case Else
                        ' Nothing to do
                End Select
                inputBox.Dispose()
            Else
                ' Add log message to ListBox_msgs
                ListBox_msgs.Items.Add(logMessage.Text)
            End If
            ' Check if there is still a message available
            ' If yes repeat the while loop
            bMsg = cncapi.LogFifoGet(logMessage)
        End While
    End Sub


    ''' <summary>
    ''' The Test button is created with Visible = False, so this handler runs only if the button is
    ''' made visible.
    ''' </summary>
    Private Sub Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Test.Click
        ' Check safety input sequence connected at X2.28
        Dim ioPort As CncIOPort = cncapi.GetIOStatus(eCncIOID.SAFETY_INPUT_SEQUENCE)
        If ioPort.value = 1 Then
            ' e.g. check if key switch is inserted to avoid power on warning
        End If

        ' get the actual tool number
        Dim toolNr As Integer = CInt(cncapi.GetVariable(5008))

        ' Retrieve a tooldata structure
        Dim toolData As CncTool = cncapi.GetToolData(toolNr)

        ' change zOffset to 1.234
        toolData.zOffset = 1.234

        ' set the new values to tool data table
        cncapi.SetToolData(toolNr, toolData)

        ' save tool table to file cnc_tool.tbl (see logos section in ini file)
        Dim rc As eCncRC = cncapi.SaveIniFile()
        If (rc <> eCncRC.CNCRC_OK) Then
            MessageBox.Show("save ini file failed")
        Else
            MessageBox.Show("save in file was succesfull")
        End If
    End Sub

    Private Sub Button_pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pause.Click
        ' This call pause a running job, or continues a paused job. 
        cncapi.PauseJob()
    End Sub

    Private Sub Button_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_reset.Click
        ' Stop current job 
        cncapi.Reset()
        ' as a demo we switch on the spindle relay.
        ' see ini file: CNC_IO_SPINDLE_ON = "ONB-R1"
        cncapi.SetOutput(eCncIOID.CNC_IO_SPINDLE_ON, 1)
    End Sub

    ''' <summary>
    ''' This runs one command typed by the operator and waits until the controller reports ready, or
    ''' until 10 seconds have passed.
    ''' </summary>
    Private Sub ExecuteMDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteMDI.Click
        Dim state As eCncState

        ' Execute MDI command (has to be in the interface language!)
        ' The command should not take more than 10 seconds (timout in this example)
        cncapi.RunSingleLine(MdiCmd.Text)
        state = cncapi.GetState()
        Dim countMs As Integer = 0
        ' The wait is polled in 100 ms steps up to 10000 ms, which is at most 100 polls.
        While (state <> eCncState.CNCST_READY And countMs < 10000)
            Threading.Thread.Sleep(100)
            state = cncapi.GetState()
            countMs = countMs + 100
            ' DoEvents keeps the form responsive during the wait, so Timer1 ticks and other button
            ' clicks are processed here.
            Application.DoEvents()
        End While
        If countMs < 10000 Then
            MessageBox.Show("RunSingleLine completed")
        Else
            MessageBox.Show("RunSingleLine hast taken longer than 10 seconds")
        End If

    End Sub
End Class
