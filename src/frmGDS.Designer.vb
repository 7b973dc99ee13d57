<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGDS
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
        Me.picWave = New System.Windows.Forms.PictureBox()
        Me.btnCapture = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.chkConnect = New System.Windows.Forms.CheckBox()
        Me.cboChannel = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDSOPeriod = New System.Windows.Forms.Label()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cboPort = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblGetPts = New System.Windows.Forms.Label()
        Me.lblAFGRate = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTotalPeriod = New System.Windows.Forms.Label()
        CType(Me.picWave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picWave
        '
        Me.picWave.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picWave.Location = New System.Drawing.Point(0, 1)
        Me.picWave.Name = "picWave"
        Me.picWave.Size = New System.Drawing.Size(547, 470)
        Me.picWave.TabIndex = 0
        Me.picWave.TabStop = False
        '
        'btnCapture
        '
        Me.btnCapture.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCapture.Location = New System.Drawing.Point(553, 328)
        Me.btnCapture.Name = "btnCapture"
        Me.btnCapture.Size = New System.Drawing.Size(158, 44)
        Me.btnCapture.TabIndex = 7
        Me.btnCapture.Text = "Capture"
        Me.btnCapture.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsert.Location = New System.Drawing.Point(553, 377)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(158, 44)
        Me.btnInsert.TabIndex = 8
        Me.btnInsert.Text = "Insert"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(553, 426)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(158, 44)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'chkConnect
        '
        Me.chkConnect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkConnect.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkConnect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConnect.Location = New System.Drawing.Point(553, 280)
        Me.chkConnect.Name = "chkConnect"
        Me.chkConnect.Size = New System.Drawing.Size(158, 44)
        Me.chkConnect.TabIndex = 10
        Me.chkConnect.Text = "Connect"
        Me.chkConnect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkConnect.UseVisualStyleBackColor = True
        '
        'cboChannel
        '
        Me.cboChannel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboChannel.FormattingEnabled = True
        Me.cboChannel.Items.AddRange(New Object() {"1", "2"})
        Me.cboChannel.Location = New System.Drawing.Point(553, 64)
        Me.cboChannel.Name = "cboChannel"
        Me.cboChannel.Size = New System.Drawing.Size(158, 21)
        Me.cboChannel.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(553, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Channel:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(553, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "DSO TIME/DIV: "
        '
        'lblDSOPeriod
        '
        Me.lblDSOPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDSOPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDSOPeriod.ForeColor = System.Drawing.Color.Navy
        Me.lblDSOPeriod.Location = New System.Drawing.Point(553, 112)
        Me.lblDSOPeriod.Name = "lblDSOPeriod"
        Me.lblDSOPeriod.Size = New System.Drawing.Size(158, 22)
        Me.lblDSOPeriod.TabIndex = 14
        Me.lblDSOPeriod.Text = "lblDSOPeriod"
        '
        'lblPort
        '
        Me.lblPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(553, 7)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(29, 13)
        Me.lblPort.TabIndex = 15
        Me.lblPort.Text = "Port:"
        '
        'cboPort
        '
        Me.cboPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(553, 23)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(158, 21)
        Me.cboPort.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(553, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Number of captured points:"
        '
        'lblGetPts
        '
        Me.lblGetPts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGetPts.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGetPts.ForeColor = System.Drawing.Color.Navy
        Me.lblGetPts.Location = New System.Drawing.Point(553, 146)
        Me.lblGetPts.Name = "lblGetPts"
        Me.lblGetPts.Size = New System.Drawing.Size(158, 17)
        Me.lblGetPts.TabIndex = 18
        Me.lblGetPts.Text = "lblSampleRate"
        '
        'lblAFGRate
        '
        Me.lblAFGRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAFGRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAFGRate.ForeColor = System.Drawing.Color.Navy
        Me.lblAFGRate.Location = New System.Drawing.Point(553, 213)
        Me.lblAFGRate.Name = "lblAFGRate"
        Me.lblAFGRate.Size = New System.Drawing.Size(158, 63)
        Me.lblAFGRate.TabIndex = 19
        Me.lblAFGRate.Text = "lblMathPoints 1234567"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(553, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "The FGX sample rate:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(553, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(163, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Period taken by captured points: "
        '
        'lblTotalPeriod
        '
        Me.lblTotalPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalPeriod.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPeriod.ForeColor = System.Drawing.Color.Navy
        Me.lblTotalPeriod.Location = New System.Drawing.Point(553, 180)
        Me.lblTotalPeriod.Name = "lblTotalPeriod"
        Me.lblTotalPeriod.Size = New System.Drawing.Size(158, 17)
        Me.lblTotalPeriod.TabIndex = 22
        Me.lblTotalPeriod.Text = "Label6"
        '
        'frmGDS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 473)
        Me.Controls.Add(Me.lblTotalPeriod)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblAFGRate)
        Me.Controls.Add(Me.lblGetPts)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboPort)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.lblDSOPeriod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboChannel)
        Me.Controls.Add(Me.chkConnect)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.btnCapture)
        Me.Controls.Add(Me.picWave)
        Me.Name = "frmGDS"
        Me.Text = "GDS Waveform"
        CType(Me.picWave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picWave As System.Windows.Forms.PictureBox
    Friend WithEvents btnCapture As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents chkConnect As System.Windows.Forms.CheckBox
    Friend WithEvents cboChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDSOPeriod As System.Windows.Forms.Label
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblGetPts As System.Windows.Forms.Label
    Friend WithEvents lblAFGRate As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotalPeriod As System.Windows.Forms.Label
End Class
