<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntDialog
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.IntDialogParName1 = New System.Windows.Forms.Label()
        Me.IntDialogParName2 = New System.Windows.Forms.Label()
        Me.IntDialogParName3 = New System.Windows.Forms.Label()
        Me.IntDialogParName4 = New System.Windows.Forms.Label()
        Me.IntDialogParName5 = New System.Windows.Forms.Label()
        Me.IntDialogParName6 = New System.Windows.Forms.Label()
        Me.IntDialogParName7 = New System.Windows.Forms.Label()
        Me.IntDialogParNumber1 = New System.Windows.Forms.Label()
        Me.IntDialogParNumber2 = New System.Windows.Forms.Label()
        Me.IntDialogParNumber3 = New System.Windows.Forms.Label()
        Me.IntDialogParNumber4 = New System.Windows.Forms.Label()
        Me.IntDialogParNumber5 = New System.Windows.Forms.Label()
        Me.IntDialogParNumber6 = New System.Windows.Forms.Label()
        Me.IntDialogParNumber7 = New System.Windows.Forms.Label()
        Me.IntDialogParVal1 = New System.Windows.Forms.TextBox()
        Me.IntDialogParVal2 = New System.Windows.Forms.TextBox()
        Me.IntDialogParVal3 = New System.Windows.Forms.TextBox()
        Me.IntDialogParVal4 = New System.Windows.Forms.TextBox()
        Me.IntDialogParVal5 = New System.Windows.Forms.TextBox()
        Me.IntDialogParVal6 = New System.Windows.Forms.TextBox()
        Me.IntDialogParVal7 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(178, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(234, 241)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 62)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(42, 241)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 62)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'IntDialogParName1
        '
        Me.IntDialogParName1.AutoSize = True
        Me.IntDialogParName1.Location = New System.Drawing.Point(39, 29)
        Me.IntDialogParName1.Name = "IntDialogParName1"
        Me.IntDialogParName1.Size = New System.Drawing.Size(56, 13)
        Me.IntDialogParName1.TabIndex = 1
        Me.IntDialogParName1.Text = "parName1"
        '
        'IntDialogParName2
        '
        Me.IntDialogParName2.AutoSize = True
        Me.IntDialogParName2.Location = New System.Drawing.Point(39, 57)
        Me.IntDialogParName2.Name = "IntDialogParName2"
        Me.IntDialogParName2.Size = New System.Drawing.Size(56, 13)
        Me.IntDialogParName2.TabIndex = 2
        Me.IntDialogParName2.Text = "parName2"
        '
        'IntDialogParName3
        '
        Me.IntDialogParName3.AutoSize = True
        Me.IntDialogParName3.Location = New System.Drawing.Point(39, 85)
        Me.IntDialogParName3.Name = "IntDialogParName3"
        Me.IntDialogParName3.Size = New System.Drawing.Size(56, 13)
        Me.IntDialogParName3.TabIndex = 3
        Me.IntDialogParName3.Text = "parName3"
        '
        'IntDialogParName4
        '
        Me.IntDialogParName4.AutoSize = True
        Me.IntDialogParName4.Location = New System.Drawing.Point(39, 113)
        Me.IntDialogParName4.Name = "IntDialogParName4"
        Me.IntDialogParName4.Size = New System.Drawing.Size(56, 13)
        Me.IntDialogParName4.TabIndex = 4
        Me.IntDialogParName4.Text = "parName4"
        '
        'IntDialogParName5
        '
        Me.IntDialogParName5.AutoSize = True
        Me.IntDialogParName5.Location = New System.Drawing.Point(39, 141)
        Me.IntDialogParName5.Name = "IntDialogParName5"
        Me.IntDialogParName5.Size = New System.Drawing.Size(56, 13)
        Me.IntDialogParName5.TabIndex = 5
        Me.IntDialogParName5.Text = "parName5"
        '
        'IntDialogParName6
        '
        Me.IntDialogParName6.AutoSize = True
        Me.IntDialogParName6.Location = New System.Drawing.Point(39, 169)
        Me.IntDialogParName6.Name = "IntDialogParName6"
        Me.IntDialogParName6.Size = New System.Drawing.Size(56, 13)
        Me.IntDialogParName6.TabIndex = 6
        Me.IntDialogParName6.Text = "parName6"
        '
        'IntDialogParName7
        '
        Me.IntDialogParName7.AutoSize = True
        Me.IntDialogParName7.Location = New System.Drawing.Point(39, 197)
        Me.IntDialogParName7.Name = "IntDialogParName7"
        Me.IntDialogParName7.Size = New System.Drawing.Size(56, 13)
        Me.IntDialogParName7.TabIndex = 7
        Me.IntDialogParName7.Text = "parName7"
        '
        'IntDialogParNumber1
        '
        Me.IntDialogParNumber1.AutoSize = True
        Me.IntDialogParNumber1.Location = New System.Drawing.Point(231, 29)
        Me.IntDialogParNumber1.Name = "IntDialogParNumber1"
        Me.IntDialogParNumber1.Size = New System.Drawing.Size(72, 13)
        Me.IntDialogParNumber1.TabIndex = 8
        Me.IntDialogParNumber1.Text = "#parNumber1"
        '
        'IntDialogParNumber2
        '
        Me.IntDialogParNumber2.AutoSize = True
        Me.IntDialogParNumber2.Location = New System.Drawing.Point(231, 57)
        Me.IntDialogParNumber2.Name = "IntDialogParNumber2"
        Me.IntDialogParNumber2.Size = New System.Drawing.Size(72, 13)
        Me.IntDialogParNumber2.TabIndex = 9
        Me.IntDialogParNumber2.Text = "#parNumber2"
        '
        'IntDialogParNumber3
        '
        Me.IntDialogParNumber3.AutoSize = True
        Me.IntDialogParNumber3.Location = New System.Drawing.Point(231, 85)
        Me.IntDialogParNumber3.Name = "IntDialogParNumber3"
        Me.IntDialogParNumber3.Size = New System.Drawing.Size(72, 13)
        Me.IntDialogParNumber3.TabIndex = 10
        Me.IntDialogParNumber3.Text = "#parNumber3"
        '
        'IntDialogParNumber4
        '
        Me.IntDialogParNumber4.AutoSize = True
        Me.IntDialogParNumber4.Location = New System.Drawing.Point(231, 113)
        Me.IntDialogParNumber4.Name = "IntDialogParNumber4"
        Me.IntDialogParNumber4.Size = New System.Drawing.Size(72, 13)
        Me.IntDialogParNumber4.TabIndex = 11
        Me.IntDialogParNumber4.Text = "#parNumber4"
        '
        'IntDialogParNumber5
        '
        Me.IntDialogParNumber5.AutoSize = True
        Me.IntDialogParNumber5.Location = New System.Drawing.Point(231, 141)
        Me.IntDialogParNumber5.Name = "IntDialogParNumber5"
        Me.IntDialogParNumber5.Size = New System.Drawing.Size(72, 13)
        Me.IntDialogParNumber5.TabIndex = 12
        Me.IntDialogParNumber5.Text = "#parNumber5"
        '
        'IntDialogParNumber6
        '
        Me.IntDialogParNumber6.AutoSize = True
        Me.IntDialogParNumber6.Location = New System.Drawing.Point(231, 169)
        Me.IntDialogParNumber6.Name = "IntDialogParNumber6"
        Me.IntDialogParNumber6.Size = New System.Drawing.Size(72, 13)
        Me.IntDialogParNumber6.TabIndex = 13
        Me.IntDialogParNumber6.Text = "#parNumber6"
        '
        'IntDialogParNumber7
        '
        Me.IntDialogParNumber7.AutoSize = True
        Me.IntDialogParNumber7.Location = New System.Drawing.Point(231, 197)
        Me.IntDialogParNumber7.Name = "IntDialogParNumber7"
        Me.IntDialogParNumber7.Size = New System.Drawing.Size(72, 13)
        Me.IntDialogParNumber7.TabIndex = 14
        Me.IntDialogParNumber7.Text = "#parNumber7"
        '
        'IntDialogParVal1
        '
        Me.IntDialogParVal1.Location = New System.Drawing.Point(116, 25)
        Me.IntDialogParVal1.Name = "IntDialogParVal1"
        Me.IntDialogParVal1.Size = New System.Drawing.Size(100, 20)
        Me.IntDialogParVal1.TabIndex = 15
        '
        'IntDialogParVal2
        '
        Me.IntDialogParVal2.Location = New System.Drawing.Point(116, 53)
        Me.IntDialogParVal2.Name = "IntDialogParVal2"
        Me.IntDialogParVal2.Size = New System.Drawing.Size(100, 20)
        Me.IntDialogParVal2.TabIndex = 16
        '
        'IntDialogParVal3
        '
        Me.IntDialogParVal3.Location = New System.Drawing.Point(116, 81)
        Me.IntDialogParVal3.Name = "IntDialogParVal3"
        Me.IntDialogParVal3.Size = New System.Drawing.Size(100, 20)
        Me.IntDialogParVal3.TabIndex = 17
        '
        'IntDialogParVal4
        '
        Me.IntDialogParVal4.Location = New System.Drawing.Point(116, 109)
        Me.IntDialogParVal4.Name = "IntDialogParVal4"
        Me.IntDialogParVal4.Size = New System.Drawing.Size(100, 20)
        Me.IntDialogParVal4.TabIndex = 18
        '
        'IntDialogParVal5
        '
        Me.IntDialogParVal5.Location = New System.Drawing.Point(116, 137)
        Me.IntDialogParVal5.Name = "IntDialogParVal5"
        Me.IntDialogParVal5.Size = New System.Drawing.Size(100, 20)
        Me.IntDialogParVal5.TabIndex = 19
        '
        'IntDialogParVal6
        '
        Me.IntDialogParVal6.Location = New System.Drawing.Point(116, 165)
        Me.IntDialogParVal6.Name = "IntDialogParVal6"
        Me.IntDialogParVal6.Size = New System.Drawing.Size(100, 20)
        Me.IntDialogParVal6.TabIndex = 20
        '
        'IntDialogParVal7
        '
        Me.IntDialogParVal7.Location = New System.Drawing.Point(116, 193)
        Me.IntDialogParVal7.Name = "IntDialogParVal7"
        Me.IntDialogParVal7.Size = New System.Drawing.Size(100, 20)
        Me.IntDialogParVal7.TabIndex = 21
        '
        'IntDialog
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(336, 315)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.IntDialogParVal7)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.IntDialogParVal6)
        Me.Controls.Add(Me.IntDialogParVal5)
        Me.Controls.Add(Me.IntDialogParVal4)
        Me.Controls.Add(Me.IntDialogParVal3)
        Me.Controls.Add(Me.IntDialogParVal2)
        Me.Controls.Add(Me.IntDialogParVal1)
        Me.Controls.Add(Me.IntDialogParNumber7)
        Me.Controls.Add(Me.IntDialogParNumber6)
        Me.Controls.Add(Me.IntDialogParNumber5)
        Me.Controls.Add(Me.IntDialogParNumber4)
        Me.Controls.Add(Me.IntDialogParNumber3)
        Me.Controls.Add(Me.IntDialogParNumber2)
        Me.Controls.Add(Me.IntDialogParNumber1)
        Me.Controls.Add(Me.IntDialogParName7)
        Me.Controls.Add(Me.IntDialogParName6)
        Me.Controls.Add(Me.IntDialogParName5)
        Me.Controls.Add(Me.IntDialogParName4)
        Me.Controls.Add(Me.IntDialogParName3)
        Me.Controls.Add(Me.IntDialogParName2)
        Me.Controls.Add(Me.IntDialogParName1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IntDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Interpreter Dialog"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents IntDialogParName1 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParName2 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParName3 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParName4 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParName5 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParName6 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParName7 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParNumber1 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParNumber2 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParNumber3 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParNumber4 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParNumber5 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParNumber6 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParNumber7 As System.Windows.Forms.Label
    Friend WithEvents IntDialogParVal1 As System.Windows.Forms.TextBox
    Friend WithEvents IntDialogParVal2 As System.Windows.Forms.TextBox
    Friend WithEvents IntDialogParVal3 As System.Windows.Forms.TextBox
    Friend WithEvents IntDialogParVal4 As System.Windows.Forms.TextBox
    Friend WithEvents IntDialogParVal5 As System.Windows.Forms.TextBox
    Friend WithEvents IntDialogParVal6 As System.Windows.Forms.TextBox
    Friend WithEvents IntDialogParVal7 As System.Windows.Forms.TextBox

End Class
