<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendOutProgress
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panelSend = New System.Windows.Forms.Panel
        Me.nupSendMemory = New System.Windows.Forms.NumericUpDown
        Me.nupSendLength = New System.Windows.Forms.NumericUpDown
        Me.nupSendStartpoint = New System.Windows.Forms.NumericUpDown
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.lblWait = New System.Windows.Forms.Label
        Me.cboSectionLength = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnInterrupt = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblProgressMsg = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.panelImport = New System.Windows.Forms.Panel
        Me.nupInsertpoint = New System.Windows.Forms.NumericUpDown
        Me.nupLength = New System.Windows.Forms.NumericUpDown
        Me.nupStartpoint = New System.Windows.Forms.NumericUpDown
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnIMCancel = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblReadProgress = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.panelSend.SuspendLayout()
        CType(Me.nupSendMemory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupSendLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupSendStartpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panelImport.SuspendLayout()
        CType(Me.nupInsertpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupStartpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelSend
        '
        Me.panelSend.Controls.Add(Me.nupSendMemory)
        Me.panelSend.Controls.Add(Me.nupSendLength)
        Me.panelSend.Controls.Add(Me.nupSendStartpoint)
        Me.panelSend.Controls.Add(Me.ComboBox2)
        Me.panelSend.Controls.Add(Me.lblWait)
        Me.panelSend.Controls.Add(Me.cboSectionLength)
        Me.panelSend.Controls.Add(Me.Label7)
        Me.panelSend.Controls.Add(Me.TableLayoutPanel1)
        Me.panelSend.Controls.Add(Me.Label6)
        Me.panelSend.Controls.Add(Me.Label5)
        Me.panelSend.Controls.Add(Me.Label4)
        Me.panelSend.Controls.Add(Me.Label3)
        Me.panelSend.Controls.Add(Me.Label2)
        Me.panelSend.Controls.Add(Me.lblProgressMsg)
        Me.panelSend.Controls.Add(Me.Label1)
        Me.panelSend.Controls.Add(Me.ProgressBar1)
        Me.panelSend.Location = New System.Drawing.Point(10, 12)
        Me.panelSend.Name = "panelSend"
        Me.panelSend.Size = New System.Drawing.Size(407, 213)
        Me.panelSend.TabIndex = 17
        '
        'nupSendMemory
        '
        Me.nupSendMemory.Enabled = False
        Me.nupSendMemory.Location = New System.Drawing.Point(81, 83)
        Me.nupSendMemory.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nupSendMemory.Name = "nupSendMemory"
        Me.nupSendMemory.Size = New System.Drawing.Size(94, 21)
        Me.nupSendMemory.TabIndex = 60
        '
        'nupSendLength
        '
        Me.nupSendLength.Location = New System.Drawing.Point(278, 29)
        Me.nupSendLength.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nupSendLength.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupSendLength.Name = "nupSendLength"
        Me.nupSendLength.Size = New System.Drawing.Size(92, 21)
        Me.nupSendLength.TabIndex = 59
        Me.nupSendLength.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nupSendStartpoint
        '
        Me.nupSendStartpoint.Location = New System.Drawing.Point(81, 26)
        Me.nupSendStartpoint.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nupSendStartpoint.Name = "nupSendStartpoint"
        Me.nupSendStartpoint.Size = New System.Drawing.Size(94, 21)
        Me.nupSendStartpoint.TabIndex = 58
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"CH1", "CH2"})
        Me.ComboBox2.Location = New System.Drawing.Point(278, 84)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(89, 20)
        Me.ComboBox2.TabIndex = 57
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.ForeColor = System.Drawing.Color.Black
        Me.lblWait.Location = New System.Drawing.Point(225, 87)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(53, 12)
        Me.lblWait.TabIndex = 45
        Me.lblWait.Text = "Channel:"
        '
        'cboSectionLength
        '
        Me.cboSectionLength.FormattingEnabled = True
        Me.cboSectionLength.Location = New System.Drawing.Point(278, 57)
        Me.cboSectionLength.Name = "cboSectionLength"
        Me.cboSectionLength.Size = New System.Drawing.Size(91, 20)
        Me.cboSectionLength.TabIndex = 44
        Me.cboSectionLength.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 12)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Section Length:"
        Me.Label7.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnInterrupt, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSend, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(83, 160)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(227, 38)
        Me.TableLayoutPanel1.TabIndex = 42
        '
        'btnInterrupt
        '
        Me.btnInterrupt.Location = New System.Drawing.Point(80, 3)
        Me.btnInterrupt.Name = "btnInterrupt"
        Me.btnInterrupt.Size = New System.Drawing.Size(68, 30)
        Me.btnInterrupt.TabIndex = 2
        Me.btnInterrupt.Text = "Interrupt"
        Me.btnInterrupt.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(3, 3)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(71, 30)
        Me.btnSend.TabIndex = 3
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(154, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 30)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "To Instrument:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "From Wave:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Insert Point:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(231, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Length:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Start Point:"
        '
        'lblProgressMsg
        '
        Me.lblProgressMsg.AutoSize = True
        Me.lblProgressMsg.Location = New System.Drawing.Point(97, 118)
        Me.lblProgressMsg.Name = "lblProgressMsg"
        Me.lblProgressMsg.Size = New System.Drawing.Size(89, 12)
        Me.lblProgressMsg.TabIndex = 33
        Me.lblProgressMsg.Text = "lblProgressMsg"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Progress:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(5, 133)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(365, 21)
        Me.ProgressBar1.TabIndex = 31
        '
        'panelImport
        '
        Me.panelImport.Controls.Add(Me.nupInsertpoint)
        Me.panelImport.Controls.Add(Me.nupLength)
        Me.panelImport.Controls.Add(Me.nupStartpoint)
        Me.panelImport.Controls.Add(Me.ComboBox1)
        Me.panelImport.Controls.Add(Me.Label8)
        Me.panelImport.Controls.Add(Me.TableLayoutPanel2)
        Me.panelImport.Controls.Add(Me.Label10)
        Me.panelImport.Controls.Add(Me.Label11)
        Me.panelImport.Controls.Add(Me.Label12)
        Me.panelImport.Controls.Add(Me.Label13)
        Me.panelImport.Controls.Add(Me.Label14)
        Me.panelImport.Controls.Add(Me.lblReadProgress)
        Me.panelImport.Controls.Add(Me.Label16)
        Me.panelImport.Controls.Add(Me.ProgressBar2)
        Me.panelImport.Location = New System.Drawing.Point(12, 12)
        Me.panelImport.Name = "panelImport"
        Me.panelImport.Size = New System.Drawing.Size(408, 213)
        Me.panelImport.TabIndex = 18
        '
        'nupInsertpoint
        '
        Me.nupInsertpoint.Location = New System.Drawing.Point(81, 89)
        Me.nupInsertpoint.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nupInsertpoint.Name = "nupInsertpoint"
        Me.nupInsertpoint.Size = New System.Drawing.Size(92, 21)
        Me.nupInsertpoint.TabIndex = 59
        '
        'nupLength
        '
        Me.nupLength.Location = New System.Drawing.Point(276, 30)
        Me.nupLength.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nupLength.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupLength.Name = "nupLength"
        Me.nupLength.Size = New System.Drawing.Size(92, 21)
        Me.nupLength.TabIndex = 58
        Me.nupLength.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nupStartpoint
        '
        Me.nupStartpoint.Location = New System.Drawing.Point(81, 30)
        Me.nupStartpoint.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.nupStartpoint.Name = "nupStartpoint"
        Me.nupStartpoint.Size = New System.Drawing.Size(92, 21)
        Me.nupStartpoint.TabIndex = 57
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"CH1", "CH2"})
        Me.ComboBox1.Location = New System.Drawing.Point(278, 88)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(89, 20)
        Me.ComboBox1.TabIndex = 56
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(223, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Channel:"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.34899!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.65101!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnImport, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnIMCancel, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(70, 163)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(258, 38)
        Me.TableLayoutPanel2.TabIndex = 54
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(92, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 30)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Interrupt"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(3, 3)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(83, 30)
        Me.btnImport.TabIndex = 3
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnIMCancel
        '
        Me.btnIMCancel.Location = New System.Drawing.Point(173, 3)
        Me.btnIMCancel.Name = "btnIMCancel"
        Me.btnIMCancel.Size = New System.Drawing.Size(82, 30)
        Me.btnIMCancel.TabIndex = 4
        Me.btnIMCancel.Text = "Cancel"
        Me.btnIMCancel.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "To Wave:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 12)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "From Instrument:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 90)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 12)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Insert Point:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(229, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 12)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "Length:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 12)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Start Point:"
        '
        'lblReadProgress
        '
        Me.lblReadProgress.AutoSize = True
        Me.lblReadProgress.Location = New System.Drawing.Point(95, 121)
        Me.lblReadProgress.Name = "lblReadProgress"
        Me.lblReadProgress.Size = New System.Drawing.Size(95, 12)
        Me.lblReadProgress.TabIndex = 45
        Me.lblReadProgress.Text = "lblReadProgress"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 121)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Progress:"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(3, 136)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(365, 21)
        Me.ProgressBar2.TabIndex = 43
        '
        'frmSendOutProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 234)
        Me.Controls.Add(Me.panelImport)
        Me.Controls.Add(Me.panelSend)
        Me.MaximizeBox = False
        Me.Name = "frmSendOutProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSendOutProgress"
        Me.panelSend.ResumeLayout(False)
        Me.panelSend.PerformLayout()
        CType(Me.nupSendMemory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupSendLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupSendStartpoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.panelImport.ResumeLayout(False)
        Me.panelImport.PerformLayout()
        CType(Me.nupInsertpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupStartpoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelSend As System.Windows.Forms.Panel
    Friend WithEvents panelImport As System.Windows.Forms.Panel
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents cboSectionLength As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnInterrupt As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblProgressMsg As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnIMCancel As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblReadProgress As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents nupLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupStartpoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupInsertpoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nupSendLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupSendStartpoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupSendMemory As System.Windows.Forms.NumericUpDown
End Class
