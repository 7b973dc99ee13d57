<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMath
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
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.picOper1 = New System.Windows.Forms.PictureBox()
        Me.picOperResult = New System.Windows.Forms.PictureBox()
        Me.cboOperate = New System.Windows.Forms.ComboBox()
        Me.picOper2 = New System.Windows.Forms.PictureBox()
        Me.btnFromStd = New System.Windows.Forms.Button()
        Me.btnFromMem = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkFitAmp = New System.Windows.Forms.CheckBox()
        Me.chkMathSize = New System.Windows.Forms.CheckBox()
        Me.lblOpc = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picOper1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOperResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOper2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(690, 231)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'picOper1
        '
        Me.picOper1.Location = New System.Drawing.Point(3, 3)
        Me.picOper1.Name = "picOper1"
        Me.picOper1.Size = New System.Drawing.Size(259, 197)
        Me.picOper1.TabIndex = 2
        Me.picOper1.TabStop = False
        '
        'picOperResult
        '
        Me.picOperResult.Location = New System.Drawing.Point(577, 3)
        Me.picOperResult.Name = "picOperResult"
        Me.picOperResult.Size = New System.Drawing.Size(259, 197)
        Me.picOperResult.TabIndex = 4
        Me.picOperResult.TabStop = False
        '
        'cboOperate
        '
        Me.cboOperate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperate.FormattingEnabled = True
        Me.cboOperate.Items.AddRange(New Object() {"Add", "Subtract", "Multiply", "Absolute", "Invert", "Mirror"})
        Me.cboOperate.Location = New System.Drawing.Point(199, 207)
        Me.cboOperate.Name = "cboOperate"
        Me.cboOperate.Size = New System.Drawing.Size(63, 21)
        Me.cboOperate.TabIndex = 5
        '
        'picOper2
        '
        Me.picOper2.Location = New System.Drawing.Point(290, 3)
        Me.picOper2.Name = "picOper2"
        Me.picOper2.Size = New System.Drawing.Size(259, 197)
        Me.picOper2.TabIndex = 6
        Me.picOper2.TabStop = False
        '
        'btnFromStd
        '
        Me.btnFromStd.Location = New System.Drawing.Point(479, 231)
        Me.btnFromStd.Name = "btnFromStd"
        Me.btnFromStd.Size = New System.Drawing.Size(70, 29)
        Me.btnFromStd.TabIndex = 8
        Me.btnFromStd.Text = "Standard"
        Me.btnFromStd.UseVisualStyleBackColor = True
        '
        'btnFromMem
        '
        Me.btnFromMem.Location = New System.Drawing.Point(290, 231)
        Me.btnFromMem.Name = "btnFromMem"
        Me.btnFromMem.Size = New System.Drawing.Size(70, 29)
        Me.btnFromMem.TabIndex = 7
        Me.btnFromMem.Text = "Memory"
        Me.btnFromMem.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(555, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "="
        '
        'chkFitAmp
        '
        Me.chkFitAmp.AutoSize = True
        Me.chkFitAmp.Location = New System.Drawing.Point(577, 207)
        Me.chkFitAmp.Name = "chkFitAmp"
        Me.chkFitAmp.Size = New System.Drawing.Size(61, 17)
        Me.chkFitAmp.TabIndex = 10
        Me.chkFitAmp.Text = "Fit Amp"
        Me.chkFitAmp.UseVisualStyleBackColor = True
        '
        'chkMathSize
        '
        Me.chkMathSize.AutoSize = True
        Me.chkMathSize.Location = New System.Drawing.Point(290, 208)
        Me.chkMathSize.Name = "chkMathSize"
        Me.chkMathSize.Size = New System.Drawing.Size(73, 17)
        Me.chkMathSize.TabIndex = 11
        Me.chkMathSize.Text = "Math Size"
        Me.chkMathSize.UseVisualStyleBackColor = True
        '
        'lblOpc
        '
        Me.lblOpc.AutoSize = True
        Me.lblOpc.Font = New System.Drawing.Font("PMingLiU", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblOpc.Location = New System.Drawing.Point(268, 81)
        Me.lblOpc.Name = "lblOpc"
        Me.lblOpc.Size = New System.Drawing.Size(16, 16)
        Me.lblOpc.TabIndex = 12
        Me.lblOpc.Text = "+"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(145, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Operate:"
        '
        'dlgMath
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(841, 265)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblOpc)
        Me.Controls.Add(Me.chkMathSize)
        Me.Controls.Add(Me.chkFitAmp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picOperResult)
        Me.Controls.Add(Me.picOper1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.picOper2)
        Me.Controls.Add(Me.cboOperate)
        Me.Controls.Add(Me.btnFromStd)
        Me.Controls.Add(Me.btnFromMem)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMath"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Waveform Math"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picOper1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOperResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOper2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents picOperResult As System.Windows.Forms.PictureBox
    Friend WithEvents picOper1 As System.Windows.Forms.PictureBox
    Friend WithEvents cboOperate As System.Windows.Forms.ComboBox
    Friend WithEvents picOper2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFromMem As System.Windows.Forms.Button
    Friend WithEvents btnFromStd As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFitAmp As System.Windows.Forms.CheckBox
    Friend WithEvents chkMathSize As System.Windows.Forms.CheckBox
    Friend WithEvents lblOpc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
