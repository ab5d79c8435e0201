<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBox_workPosX = New System.Windows.Forms.TextBox()
        Me.TextBox_workPosY = New System.Windows.Forms.TextBox()
        Me.TextBox_workPosZ = New System.Windows.Forms.TextBox()
        Me.Button_jogPlusX = New System.Windows.Forms.Button()
        Me.Button_jogMinX = New System.Windows.Forms.Button()
        Me.Button_jogMinY = New System.Windows.Forms.Button()
        Me.Button_jogMinZ = New System.Windows.Forms.Button()
        Me.Button_jogPlusY = New System.Windows.Forms.Button()
        Me.Button_jogPlusZ = New System.Windows.Forms.Button()
        Me.Button_loadJob = New System.Windows.Forms.Button()
        Me.Button_runJob = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ListBox_program = New System.Windows.Forms.ListBox()
        Me.Test = New System.Windows.Forms.Button()
        Me.Button_pause = New System.Windows.Forms.Button()
        Me.Button_reset = New System.Windows.Forms.Button()
        Me.TextBox_gCodes = New System.Windows.Forms.TextBox()
        Me.TextBox_mCodes = New System.Windows.Forms.TextBox()
        Me.TextBox_gCodeSettings = New System.Windows.Forms.TextBox()
        Me.TextBox_machineState = New System.Windows.Forms.TextBox()
        Me.ListBox_msgs = New System.Windows.Forms.ListBox()
        Me.ExecuteMDI = New System.Windows.Forms.Button()
        Me.MdiCmd = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox_workPosX
        '
        Me.TextBox_workPosX.BackColor = System.Drawing.Color.Blue
        Me.TextBox_workPosX.Font = New System.Drawing.Font("Lucida Console", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_workPosX.ForeColor = System.Drawing.SystemColors.Window
        Me.TextBox_workPosX.Location = New System.Drawing.Point(430, 8)
        Me.TextBox_workPosX.Name = "TextBox_workPosX"
        Me.TextBox_workPosX.Size = New System.Drawing.Size(324, 55)
        Me.TextBox_workPosX.TabIndex = 2
        '
        'TextBox_workPosY
        '
        Me.TextBox_workPosY.BackColor = System.Drawing.Color.Blue
        Me.TextBox_workPosY.Font = New System.Drawing.Font("Lucida Console", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_workPosY.ForeColor = System.Drawing.SystemColors.Window
        Me.TextBox_workPosY.Location = New System.Drawing.Point(430, 65)
        Me.TextBox_workPosY.Name = "TextBox_workPosY"
        Me.TextBox_workPosY.Size = New System.Drawing.Size(324, 55)
        Me.TextBox_workPosY.TabIndex = 3
        '
        'TextBox_workPosZ
        '
        Me.TextBox_workPosZ.BackColor = System.Drawing.Color.Blue
        Me.TextBox_workPosZ.Font = New System.Drawing.Font("Lucida Console", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_workPosZ.ForeColor = System.Drawing.SystemColors.Window
        Me.TextBox_workPosZ.Location = New System.Drawing.Point(430, 124)
        Me.TextBox_workPosZ.Name = "TextBox_workPosZ"
        Me.TextBox_workPosZ.Size = New System.Drawing.Size(324, 55)
        Me.TextBox_workPosZ.TabIndex = 4
        '
        'Button_jogPlusX
        '
        Me.Button_jogPlusX.Location = New System.Drawing.Point(563, 347)
        Me.Button_jogPlusX.Name = "Button_jogPlusX"
        Me.Button_jogPlusX.Size = New System.Drawing.Size(61, 56)
        Me.Button_jogPlusX.TabIndex = 5
        Me.Button_jogPlusX.Text = "+X"
        Me.Button_jogPlusX.UseVisualStyleBackColor = True
        '
        'Button_jogMinX
        '
        Me.Button_jogMinX.Location = New System.Drawing.Point(430, 347)
        Me.Button_jogMinX.Name = "Button_jogMinX"
        Me.Button_jogMinX.Size = New System.Drawing.Size(61, 56)
        Me.Button_jogMinX.TabIndex = 6
        Me.Button_jogMinX.Text = "-X"
        Me.Button_jogMinX.UseVisualStyleBackColor = True
        '
        'Button_jogMinY
        '
        Me.Button_jogMinY.Location = New System.Drawing.Point(497, 409)
        Me.Button_jogMinY.Name = "Button_jogMinY"
        Me.Button_jogMinY.Size = New System.Drawing.Size(61, 56)
        Me.Button_jogMinY.TabIndex = 7
        Me.Button_jogMinY.Text = "-Y"
        Me.Button_jogMinY.UseVisualStyleBackColor = True
        '
        'Button_jogMinZ
        '
        Me.Button_jogMinZ.Location = New System.Drawing.Point(693, 409)
        Me.Button_jogMinZ.Name = "Button_jogMinZ"
        Me.Button_jogMinZ.Size = New System.Drawing.Size(61, 56)
        Me.Button_jogMinZ.TabIndex = 8
        Me.Button_jogMinZ.Text = "-Z"
        Me.Button_jogMinZ.UseVisualStyleBackColor = True
        '
        'Button_jogPlusY
        '
        Me.Button_jogPlusY.Location = New System.Drawing.Point(497, 285)
        Me.Button_jogPlusY.Name = "Button_jogPlusY"
        Me.Button_jogPlusY.Size = New System.Drawing.Size(61, 56)
        Me.Button_jogPlusY.TabIndex = 9
        Me.Button_jogPlusY.Text = "+Y"
        Me.Button_jogPlusY.UseVisualStyleBackColor = True
        '
        'Button_jogPlusZ
        '
        Me.Button_jogPlusZ.Location = New System.Drawing.Point(693, 285)
        Me.Button_jogPlusZ.Name = "Button_jogPlusZ"
        Me.Button_jogPlusZ.Size = New System.Drawing.Size(61, 56)
        Me.Button_jogPlusZ.TabIndex = 10
        Me.Button_jogPlusZ.Text = "+Z"
        Me.Button_jogPlusZ.UseVisualStyleBackColor = True
        '
        'Button_loadJob
        '
        Me.Button_loadJob.Location = New System.Drawing.Point(12, 276)
        Me.Button_loadJob.Name = "Button_loadJob"
        Me.Button_loadJob.Size = New System.Drawing.Size(75, 42)
        Me.Button_loadJob.TabIndex = 12
        Me.Button_loadJob.Text = "Load"
        Me.Button_loadJob.UseVisualStyleBackColor = True
        '
        'Button_runJob
        '
        Me.Button_runJob.Location = New System.Drawing.Point(99, 276)
        Me.Button_runJob.Name = "Button_runJob"
        Me.Button_runJob.Size = New System.Drawing.Size(75, 42)
        Me.Button_runJob.TabIndex = 13
        Me.Button_runJob.Text = "Run"
        Me.Button_runJob.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ListBox_program
        '
        Me.ListBox_program.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox_program.FormattingEnabled = True
        Me.ListBox_program.ItemHeight = 20
        Me.ListBox_program.Location = New System.Drawing.Point(12, 16)
        Me.ListBox_program.Name = "ListBox_program"
        Me.ListBox_program.Size = New System.Drawing.Size(338, 244)
        Me.ListBox_program.TabIndex = 14
        '
        'Test
        '
        Me.Test.Location = New System.Drawing.Point(12, 423)
        Me.Test.Name = "Test"
        Me.Test.Size = New System.Drawing.Size(75, 42)
        Me.Test.TabIndex = 15
        Me.Test.Text = "Change Tooldata"
        Me.Test.UseVisualStyleBackColor = True
        Me.Test.Visible = False
        '
        'Button_pause
        '
        Me.Button_pause.Location = New System.Drawing.Point(186, 276)
        Me.Button_pause.Name = "Button_pause"
        Me.Button_pause.Size = New System.Drawing.Size(75, 42)
        Me.Button_pause.TabIndex = 16
        Me.Button_pause.Text = "Pause"
        Me.Button_pause.UseVisualStyleBackColor = True
        '
        'Button_reset
        '
        Me.Button_reset.Location = New System.Drawing.Point(273, 276)
        Me.Button_reset.Name = "Button_reset"
        Me.Button_reset.Size = New System.Drawing.Size(75, 42)
        Me.Button_reset.TabIndex = 17
        Me.Button_reset.Text = "Reset"
        Me.Button_reset.UseVisualStyleBackColor = True
        '
        'TextBox_gCodes
        '
        Me.TextBox_gCodes.Location = New System.Drawing.Point(430, 186)
        Me.TextBox_gCodes.Name = "TextBox_gCodes"
        Me.TextBox_gCodes.Size = New System.Drawing.Size(323, 20)
        Me.TextBox_gCodes.TabIndex = 18
        '
        'TextBox_mCodes
        '
        Me.TextBox_mCodes.Location = New System.Drawing.Point(430, 213)
        Me.TextBox_mCodes.Name = "TextBox_mCodes"
        Me.TextBox_mCodes.Size = New System.Drawing.Size(137, 20)
        Me.TextBox_mCodes.TabIndex = 19
        '
        'TextBox_gCodeSettings
        '
        Me.TextBox_gCodeSettings.Location = New System.Drawing.Point(573, 213)
        Me.TextBox_gCodeSettings.Name = "TextBox_gCodeSettings"
        Me.TextBox_gCodeSettings.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_gCodeSettings.TabIndex = 20
        '
        'TextBox_machineState
        '
        Me.TextBox_machineState.Location = New System.Drawing.Point(430, 240)
        Me.TextBox_machineState.Name = "TextBox_machineState"
        Me.TextBox_machineState.Size = New System.Drawing.Size(324, 20)
        Me.TextBox_machineState.TabIndex = 21
        '
        'ListBox_msgs
        '
        Me.ListBox_msgs.FormattingEnabled = True
        Me.ListBox_msgs.Location = New System.Drawing.Point(12, 484)
        Me.ListBox_msgs.Name = "ListBox_msgs"
        Me.ListBox_msgs.Size = New System.Drawing.Size(742, 69)
        Me.ListBox_msgs.TabIndex = 22
        '
        'ExecuteMDI
        '
        Me.ExecuteMDI.Location = New System.Drawing.Point(275, 334)
        Me.ExecuteMDI.Name = "ExecuteMDI"
        Me.ExecuteMDI.Size = New System.Drawing.Size(75, 42)
        Me.ExecuteMDI.TabIndex = 23
        Me.ExecuteMDI.Text = "Execute MDI"
        Me.ExecuteMDI.UseVisualStyleBackColor = True
        '
        'MdiCmd
        '
        Me.MdiCmd.Location = New System.Drawing.Point(12, 346)
        Me.MdiCmd.Name = "MdiCmd"
        Me.MdiCmd.Size = New System.Drawing.Size(257, 20)
        Me.MdiCmd.TabIndex = 24
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 565)
        Me.Controls.Add(Me.MdiCmd)
        Me.Controls.Add(Me.ExecuteMDI)
        Me.Controls.Add(Me.ListBox_msgs)
        Me.Controls.Add(Me.TextBox_machineState)
        Me.Controls.Add(Me.TextBox_gCodeSettings)
        Me.Controls.Add(Me.TextBox_mCodes)
        Me.Controls.Add(Me.TextBox_gCodes)
        Me.Controls.Add(Me.Button_reset)
        Me.Controls.Add(Me.Button_pause)
        Me.Controls.Add(Me.Test)
        Me.Controls.Add(Me.ListBox_program)
        Me.Controls.Add(Me.Button_runJob)
        Me.Controls.Add(Me.Button_loadJob)
        Me.Controls.Add(Me.Button_jogPlusZ)
        Me.Controls.Add(Me.Button_jogPlusY)
        Me.Controls.Add(Me.Button_jogMinZ)
        Me.Controls.Add(Me.Button_jogMinY)
        Me.Controls.Add(Me.Button_jogMinX)
        Me.Controls.Add(Me.Button_jogPlusX)
        Me.Controls.Add(Me.TextBox_workPosZ)
        Me.Controls.Add(Me.TextBox_workPosY)
        Me.Controls.Add(Me.TextBox_workPosX)
        Me.Name = "Form1"
        Me.Text = "VBExampleUI"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_workPosX As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_workPosY As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_workPosZ As System.Windows.Forms.TextBox
    Friend WithEvents Button_jogPlusX As System.Windows.Forms.Button
    Friend WithEvents Button_jogMinX As System.Windows.Forms.Button
    Friend WithEvents Button_jogMinY As System.Windows.Forms.Button
    Friend WithEvents Button_jogMinZ As System.Windows.Forms.Button
    Friend WithEvents Button_jogPlusY As System.Windows.Forms.Button
    Friend WithEvents Button_jogPlusZ As System.Windows.Forms.Button
    Friend WithEvents Button_loadJob As System.Windows.Forms.Button
    Friend WithEvents Button_runJob As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ListBox_program As System.Windows.Forms.ListBox
    Friend WithEvents Test As System.Windows.Forms.Button
    Friend WithEvents Button_pause As System.Windows.Forms.Button
    Friend WithEvents Button_reset As System.Windows.Forms.Button
    Friend WithEvents TextBox_gCodes As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_mCodes As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_gCodeSettings As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_machineState As System.Windows.Forms.TextBox
    Friend WithEvents ListBox_msgs As System.Windows.Forms.ListBox
    Friend WithEvents ExecuteMDI As System.Windows.Forms.Button
    Friend WithEvents MdiCmd As System.Windows.Forms.TextBox

End Class
