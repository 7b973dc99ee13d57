<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGridlines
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.btnDefault = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkGridXAuto = New System.Windows.Forms.CheckBox
        Me.txtSecondaryX = New System.Windows.Forms.TextBox
        Me.chkSecondaryX = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPrimaryX = New System.Windows.Forms.TextBox
        Me.chkPrimaryX = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkGridYAuto = New System.Windows.Forms.CheckBox
        Me.txtSecondaryY = New System.Windows.Forms.TextBox
        Me.chkSecondaryY = New System.Windows.Forms.CheckBox
        Me.txtPrimaryY = New System.Windows.Forms.TextBox
        Me.chkPrimaryY = New System.Windows.Forms.CheckBox
        Me.picPreview = New System.Windows.Forms.PictureBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblBackgroundColor = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblSecondaryColor = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblPrimaryColor = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.84536!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.15464!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDefault, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 402)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(241, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(64, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(80, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(65, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'btnDefault
        '
        Me.btnDefault.Location = New System.Drawing.Point(159, 3)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(65, 23)
        Me.btnDefault.TabIndex = 2
        Me.btnDefault.Text = "Default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkGridXAuto)
        Me.GroupBox1.Controls.Add(Me.txtSecondaryX)
        Me.GroupBox1.Controls.Add(Me.chkSecondaryX)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtPrimaryX)
        Me.GroupBox1.Controls.Add(Me.chkPrimaryX)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(241, 115)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "X Axis"
        '
        'chkGridXAuto
        '
        Me.chkGridXAuto.AutoSize = True
        Me.chkGridXAuto.Location = New System.Drawing.Point(7, 23)
        Me.chkGridXAuto.Name = "chkGridXAuto"
        Me.chkGridXAuto.Size = New System.Drawing.Size(82, 17)
        Me.chkGridXAuto.TabIndex = 6
        Me.chkGridXAuto.Text = "Auto setting"
        Me.chkGridXAuto.UseVisualStyleBackColor = True
        '
        'txtSecondaryX
        '
        Me.txtSecondaryX.Location = New System.Drawing.Point(122, 77)
        Me.txtSecondaryX.Name = "txtSecondaryX"
        Me.txtSecondaryX.Size = New System.Drawing.Size(83, 20)
        Me.txtSecondaryX.TabIndex = 5
        Me.txtSecondaryX.Text = "100"
        '
        'chkSecondaryX
        '
        Me.chkSecondaryX.Checked = True
        Me.chkSecondaryX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecondaryX.Location = New System.Drawing.Point(7, 78)
        Me.chkSecondaryX.Name = "chkSecondaryX"
        Me.chkSecondaryX.Size = New System.Drawing.Size(136, 22)
        Me.chkSecondaryX.TabIndex = 4
        Me.chkSecondaryX.Text = "Secondary Spacing"
        Me.chkSecondaryX.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(214, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Pts"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(214, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Pts"
        '
        'txtPrimaryX
        '
        Me.txtPrimaryX.Location = New System.Drawing.Point(122, 47)
        Me.txtPrimaryX.Name = "txtPrimaryX"
        Me.txtPrimaryX.Size = New System.Drawing.Size(83, 20)
        Me.txtPrimaryX.TabIndex = 2
        Me.txtPrimaryX.Text = "1000"
        '
        'chkPrimaryX
        '
        Me.chkPrimaryX.Checked = True
        Me.chkPrimaryX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrimaryX.Location = New System.Drawing.Point(7, 47)
        Me.chkPrimaryX.Name = "chkPrimaryX"
        Me.chkPrimaryX.Size = New System.Drawing.Size(109, 22)
        Me.chkPrimaryX.TabIndex = 0
        Me.chkPrimaryX.Text = "Primary Spacing"
        Me.chkPrimaryX.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkGridYAuto)
        Me.GroupBox2.Controls.Add(Me.txtSecondaryY)
        Me.GroupBox2.Controls.Add(Me.chkSecondaryY)
        Me.GroupBox2.Controls.Add(Me.txtPrimaryY)
        Me.GroupBox2.Controls.Add(Me.chkPrimaryY)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 128)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(241, 115)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Y Axis"
        '
        'chkGridYAuto
        '
        Me.chkGridYAuto.AutoSize = True
        Me.chkGridYAuto.Location = New System.Drawing.Point(7, 23)
        Me.chkGridYAuto.Name = "chkGridYAuto"
        Me.chkGridYAuto.Size = New System.Drawing.Size(82, 17)
        Me.chkGridYAuto.TabIndex = 7
        Me.chkGridYAuto.Text = "Auto setting"
        Me.chkGridYAuto.UseVisualStyleBackColor = True
        '
        'txtSecondaryY
        '
        Me.txtSecondaryY.Location = New System.Drawing.Point(122, 77)
        Me.txtSecondaryY.Name = "txtSecondaryY"
        Me.txtSecondaryY.Size = New System.Drawing.Size(83, 20)
        Me.txtSecondaryY.TabIndex = 5
        Me.txtSecondaryY.Text = "0.1"
        '
        'chkSecondaryY
        '
        Me.chkSecondaryY.Checked = True
        Me.chkSecondaryY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecondaryY.Location = New System.Drawing.Point(7, 78)
        Me.chkSecondaryY.Name = "chkSecondaryY"
        Me.chkSecondaryY.Size = New System.Drawing.Size(136, 22)
        Me.chkSecondaryY.TabIndex = 4
        Me.chkSecondaryY.Text = "Secondary Spacing"
        Me.chkSecondaryY.UseVisualStyleBackColor = True
        '
        'txtPrimaryY
        '
        Me.txtPrimaryY.Location = New System.Drawing.Point(122, 47)
        Me.txtPrimaryY.Name = "txtPrimaryY"
        Me.txtPrimaryY.Size = New System.Drawing.Size(83, 20)
        Me.txtPrimaryY.TabIndex = 2
        Me.txtPrimaryY.Text = "0.2"
        '
        'chkPrimaryY
        '
        Me.chkPrimaryY.Checked = True
        Me.chkPrimaryY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrimaryY.Location = New System.Drawing.Point(7, 48)
        Me.chkPrimaryY.Name = "chkPrimaryY"
        Me.chkPrimaryY.Size = New System.Drawing.Size(109, 22)
        Me.chkPrimaryY.TabIndex = 0
        Me.chkPrimaryY.Text = "Primary Spacing"
        Me.chkPrimaryY.UseVisualStyleBackColor = True
        '
        'picPreview
        '
        Me.picPreview.Location = New System.Drawing.Point(249, 7)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(570, 425)
        Me.picPreview.TabIndex = 3
        Me.picPreview.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblBackgroundColor)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.lblSecondaryColor)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lblPrimaryColor)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 249)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(241, 146)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Color"
        '
        'lblBackgroundColor
        '
        Me.lblBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackgroundColor.Location = New System.Drawing.Point(141, 73)
        Me.lblBackgroundColor.Name = "lblBackgroundColor"
        Me.lblBackgroundColor.Size = New System.Drawing.Size(91, 23)
        Me.lblBackgroundColor.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Background"
        '
        'lblSecondaryColor
        '
        Me.lblSecondaryColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSecondaryColor.Location = New System.Drawing.Point(141, 47)
        Me.lblSecondaryColor.Name = "lblSecondaryColor"
        Me.lblSecondaryColor.Size = New System.Drawing.Size(91, 23)
        Me.lblSecondaryColor.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Secondary gridline"
        '
        'lblPrimaryColor
        '
        Me.lblPrimaryColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPrimaryColor.Location = New System.Drawing.Point(141, 18)
        Me.lblPrimaryColor.Name = "lblPrimaryColor"
        Me.lblPrimaryColor.Size = New System.Drawing.Size(91, 23)
        Me.lblPrimaryColor.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Primary gridline"
        '
        'dlgGridlines
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(822, 437)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGridlines"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gridlines"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrimaryX As System.Windows.Forms.CheckBox
    Friend WithEvents txtPrimaryX As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSecondaryX As System.Windows.Forms.CheckBox
    Friend WithEvents txtSecondaryX As System.Windows.Forms.TextBox
    Friend WithEvents chkGridXAuto As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSecondaryY As System.Windows.Forms.TextBox
    Friend WithEvents chkSecondaryY As System.Windows.Forms.CheckBox
    Friend WithEvents txtPrimaryY As System.Windows.Forms.TextBox
    Friend WithEvents chkPrimaryY As System.Windows.Forms.CheckBox
    Friend WithEvents chkGridYAuto As System.Windows.Forms.CheckBox
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBackgroundColor As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSecondaryColor As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPrimaryColor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btnDefault As System.Windows.Forms.Button

End Class
