<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgWaveformSetting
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.picPreviewWave = New System.Windows.Forms.PictureBox
        Me.cboWaveform = New System.Windows.Forms.ComboBox
        Me.lblWaveform = New System.Windows.Forms.Label
        Me.lblPreview = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.SymmNum = New System.Windows.Forms.NumericUpDown
        Me.chkDistribution = New System.Windows.Forms.CheckBox
        Me.lblCF = New System.Windows.Forms.Label
        Me.nupdnCF = New System.Windows.Forms.NumericUpDown
        Me.nupdnDampFact = New System.Windows.Forms.NumericUpDown
        Me.nupdnZeroCross = New System.Windows.Forms.NumericUpDown
        Me.nupdnDuty = New System.Windows.Forms.NumericUpDown
        Me.lblDuty = New System.Windows.Forms.Label
        Me.nupdnPhase = New System.Windows.Forms.NumericUpDown
        Me.lblPhase = New System.Windows.Forms.Label
        Me.nupdnCycle = New System.Windows.Forms.NumericUpDown
        Me.lblCycle = New System.Windows.Forms.Label
        Me.nupdnLevelLo = New System.Windows.Forms.NumericUpDown
        Me.lblOffset = New System.Windows.Forms.Label
        Me.nupdnLevelHi = New System.Windows.Forms.NumericUpDown
        Me.lblLevel = New System.Windows.Forms.Label
        Me.nupdnFreq = New System.Windows.Forms.NumericUpDown
        Me.lblFreq = New System.Windows.Forms.Label
        Me.nupdnPeriod = New System.Windows.Forms.NumericUpDown
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.nupdnPoint = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpDigitalSignal = New System.Windows.Forms.GroupBox
        Me.nupdnBitFreq = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nupdnBitPeriod = New System.Windows.Forms.NumericUpDown
        Me.nupdnBitPoint = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboBits = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBinaryData = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpRS232 = New System.Windows.Forms.GroupBox
        Me.cboStopBit = New System.Windows.Forms.ComboBox
        Me.lblStopBit = New System.Windows.Forms.Label
        Me.cboParity = New System.Windows.Forms.ComboBox
        Me.lblParity = New System.Windows.Forms.Label
        Me.cboBaudrate = New System.Windows.Forms.ComboBox
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picPreviewWave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SymmNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnDampFact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnZeroCross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnDuty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnLevelLo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnLevelHi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDigitalSignal.SuspendLayout()
        CType(Me.nupdnBitFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnBitPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupdnBitPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRS232.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 340)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(235, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.Location = New System.Drawing.Point(25, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(142, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'picPreviewWave
        '
        Me.picPreviewWave.Location = New System.Drawing.Point(248, 33)
        Me.picPreviewWave.Name = "picPreviewWave"
        Me.picPreviewWave.Size = New System.Drawing.Size(335, 302)
        Me.picPreviewWave.TabIndex = 1
        Me.picPreviewWave.TabStop = False
        '
        'cboWaveform
        '
        Me.cboWaveform.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWaveform.FormattingEnabled = True
        Me.cboWaveform.Items.AddRange(New Object() {"Sine", "Triangle", "Square", "Ramp", "Sinc", "Exp Rise", "Exp Fall", "Uniform Noise", "Gaussian Noise", "Rayleigh Noise", "DC"})
        Me.cboWaveform.Location = New System.Drawing.Point(94, 13)
        Me.cboWaveform.Name = "cboWaveform"
        Me.cboWaveform.Size = New System.Drawing.Size(136, 21)
        Me.cboWaveform.TabIndex = 3
        '
        'lblWaveform
        '
        Me.lblWaveform.AutoSize = True
        Me.lblWaveform.Location = New System.Drawing.Point(5, 16)
        Me.lblWaveform.Name = "lblWaveform"
        Me.lblWaveform.Size = New System.Drawing.Size(65, 13)
        Me.lblWaveform.TabIndex = 4
        Me.lblWaveform.Text = "Waveform : "
        '
        'lblPreview
        '
        Me.lblPreview.AutoSize = True
        Me.lblPreview.Location = New System.Drawing.Point(246, 16)
        Me.lblPreview.Name = "lblPreview"
        Me.lblPreview.Size = New System.Drawing.Size(51, 13)
        Me.lblPreview.TabIndex = 23
        Me.lblPreview.Text = "Preview :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.SymmNum)
        Me.GroupBox1.Controls.Add(Me.chkDistribution)
        Me.GroupBox1.Controls.Add(Me.lblCF)
        Me.GroupBox1.Controls.Add(Me.nupdnCF)
        Me.GroupBox1.Controls.Add(Me.nupdnDampFact)
        Me.GroupBox1.Controls.Add(Me.nupdnZeroCross)
        Me.GroupBox1.Controls.Add(Me.nupdnDuty)
        Me.GroupBox1.Controls.Add(Me.lblDuty)
        Me.GroupBox1.Controls.Add(Me.nupdnPhase)
        Me.GroupBox1.Controls.Add(Me.lblPhase)
        Me.GroupBox1.Controls.Add(Me.nupdnCycle)
        Me.GroupBox1.Controls.Add(Me.lblCycle)
        Me.GroupBox1.Controls.Add(Me.nupdnLevelLo)
        Me.GroupBox1.Controls.Add(Me.lblOffset)
        Me.GroupBox1.Controls.Add(Me.nupdnLevelHi)
        Me.GroupBox1.Controls.Add(Me.lblLevel)
        Me.GroupBox1.Controls.Add(Me.nupdnFreq)
        Me.GroupBox1.Controls.Add(Me.lblFreq)
        Me.GroupBox1.Controls.Add(Me.nupdnPeriod)
        Me.GroupBox1.Controls.Add(Me.lblPeriod)
        Me.GroupBox1.Controls.Add(Me.nupdnPoint)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 296)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parameter"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 237)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Symmetry :"
        '
        'SymmNum
        '
        Me.SymmNum.DecimalPlaces = 1
        Me.SymmNum.Location = New System.Drawing.Point(87, 235)
        Me.SymmNum.Name = "SymmNum"
        Me.SymmNum.Size = New System.Drawing.Size(136, 20)
        Me.SymmNum.TabIndex = 44
        Me.SymmNum.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chkDistribution
        '
        Me.chkDistribution.AutoSize = True
        Me.chkDistribution.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDistribution.Location = New System.Drawing.Point(11, 270)
        Me.chkDistribution.Name = "chkDistribution"
        Me.chkDistribution.Size = New System.Drawing.Size(114, 17)
        Me.chkDistribution.TabIndex = 43
        Me.chkDistribution.Text = "Distribution Visible:"
        Me.chkDistribution.UseVisualStyleBackColor = True
        '
        'lblCF
        '
        Me.lblCF.Location = New System.Drawing.Point(8, 180)
        Me.lblCF.Name = "lblCF"
        Me.lblCF.Size = New System.Drawing.Size(70, 13)
        Me.lblCF.TabIndex = 42
        Me.lblCF.Text = "CF :"
        '
        'nupdnCF
        '
        Me.nupdnCF.DecimalPlaces = 1
        Me.nupdnCF.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nupdnCF.Location = New System.Drawing.Point(87, 174)
        Me.nupdnCF.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nupdnCF.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nupdnCF.Name = "nupdnCF"
        Me.nupdnCF.Size = New System.Drawing.Size(136, 20)
        Me.nupdnCF.TabIndex = 41
        Me.nupdnCF.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'nupdnDampFact
        '
        Me.nupdnDampFact.Location = New System.Drawing.Point(87, 235)
        Me.nupdnDampFact.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nupdnDampFact.Name = "nupdnDampFact"
        Me.nupdnDampFact.Size = New System.Drawing.Size(136, 20)
        Me.nupdnDampFact.TabIndex = 40
        Me.nupdnDampFact.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        Me.nupdnDampFact.Visible = False
        '
        'nupdnZeroCross
        '
        Me.nupdnZeroCross.Location = New System.Drawing.Point(87, 235)
        Me.nupdnZeroCross.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnZeroCross.Name = "nupdnZeroCross"
        Me.nupdnZeroCross.Size = New System.Drawing.Size(136, 20)
        Me.nupdnZeroCross.TabIndex = 39
        Me.nupdnZeroCross.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nupdnZeroCross.Visible = False
        '
        'nupdnDuty
        '
        Me.nupdnDuty.DecimalPlaces = 1
        Me.nupdnDuty.Location = New System.Drawing.Point(87, 235)
        Me.nupdnDuty.Name = "nupdnDuty"
        Me.nupdnDuty.Size = New System.Drawing.Size(136, 20)
        Me.nupdnDuty.TabIndex = 38
        Me.nupdnDuty.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'lblDuty
        '
        Me.lblDuty.AutoSize = True
        Me.lblDuty.Location = New System.Drawing.Point(11, 241)
        Me.lblDuty.Name = "lblDuty"
        Me.lblDuty.Size = New System.Drawing.Size(64, 13)
        Me.lblDuty.TabIndex = 37
        Me.lblDuty.Text = "Duty Cycle :"
        '
        'nupdnPhase
        '
        Me.nupdnPhase.Location = New System.Drawing.Point(87, 205)
        Me.nupdnPhase.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nupdnPhase.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.nupdnPhase.Name = "nupdnPhase"
        Me.nupdnPhase.Size = New System.Drawing.Size(136, 20)
        Me.nupdnPhase.TabIndex = 36
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Location = New System.Drawing.Point(11, 210)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(72, 13)
        Me.lblPhase.TabIndex = 35
        Me.lblPhase.Text = "Phase(Deg.) :"
        '
        'nupdnCycle
        '
        Me.nupdnCycle.Location = New System.Drawing.Point(87, 174)
        Me.nupdnCycle.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupdnCycle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnCycle.Name = "nupdnCycle"
        Me.nupdnCycle.Size = New System.Drawing.Size(136, 20)
        Me.nupdnCycle.TabIndex = 34
        Me.nupdnCycle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCycle
        '
        Me.lblCycle.AutoSize = True
        Me.lblCycle.Location = New System.Drawing.Point(11, 180)
        Me.lblCycle.Name = "lblCycle"
        Me.lblCycle.Size = New System.Drawing.Size(39, 13)
        Me.lblCycle.TabIndex = 33
        Me.lblCycle.Text = "Cycle :"
        '
        'nupdnLevelLo
        '
        Me.nupdnLevelLo.Location = New System.Drawing.Point(87, 144)
        Me.nupdnLevelLo.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nupdnLevelLo.Minimum = New Decimal(New Integer() {32767, 0, 0, -2147483648})
        Me.nupdnLevelLo.Name = "nupdnLevelLo"
        Me.nupdnLevelLo.Size = New System.Drawing.Size(136, 20)
        Me.nupdnLevelLo.TabIndex = 32
        Me.nupdnLevelLo.ThousandsSeparator = True
        Me.nupdnLevelLo.Value = New Decimal(New Integer() {32767, 0, 0, -2147483648})
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(11, 150)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(57, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Level(Lo) :"
        '
        'nupdnLevelHi
        '
        Me.nupdnLevelHi.Location = New System.Drawing.Point(87, 114)
        Me.nupdnLevelHi.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nupdnLevelHi.Minimum = New Decimal(New Integer() {32767, 0, 0, -2147483648})
        Me.nupdnLevelHi.Name = "nupdnLevelHi"
        Me.nupdnLevelHi.Size = New System.Drawing.Size(136, 20)
        Me.nupdnLevelHi.TabIndex = 30
        Me.nupdnLevelHi.ThousandsSeparator = True
        Me.nupdnLevelHi.Value = New Decimal(New Integer() {32767, 0, 0, 0})
        '
        'lblLevel
        '
        Me.lblLevel.AutoSize = True
        Me.lblLevel.Location = New System.Drawing.Point(11, 119)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(55, 13)
        Me.lblLevel.TabIndex = 29
        Me.lblLevel.Text = "Level(Hi) :"
        '
        'nupdnFreq
        '
        Me.nupdnFreq.Location = New System.Drawing.Point(87, 83)
        Me.nupdnFreq.Maximum = New Decimal(New Integer() {200000000, 0, 0, 0})
        Me.nupdnFreq.Name = "nupdnFreq"
        Me.nupdnFreq.Size = New System.Drawing.Size(136, 20)
        Me.nupdnFreq.TabIndex = 28
        Me.nupdnFreq.ThousandsSeparator = True
        Me.nupdnFreq.Value = New Decimal(New Integer() {100000, 0, 0, 0})
        '
        'lblFreq
        '
        Me.lblFreq.AutoSize = True
        Me.lblFreq.Location = New System.Drawing.Point(11, 89)
        Me.lblFreq.Name = "lblFreq"
        Me.lblFreq.Size = New System.Drawing.Size(53, 13)
        Me.lblFreq.TabIndex = 27
        Me.lblFreq.Text = "Freq(Hz) :"
        '
        'nupdnPeriod
        '
        Me.nupdnPeriod.DecimalPlaces = 3
        Me.nupdnPeriod.Location = New System.Drawing.Point(87, 53)
        Me.nupdnPeriod.Maximum = New Decimal(New Integer() {1358954496, 953674, 0, 0})
        Me.nupdnPeriod.Name = "nupdnPeriod"
        Me.nupdnPeriod.Size = New System.Drawing.Size(136, 20)
        Me.nupdnPeriod.TabIndex = 26
        Me.nupdnPeriod.ThousandsSeparator = True
        Me.nupdnPeriod.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Location = New System.Drawing.Point(11, 59)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(60, 13)
        Me.lblPeriod.TabIndex = 25
        Me.lblPeriod.Text = "Period(us) :"
        '
        'nupdnPoint
        '
        Me.nupdnPoint.Location = New System.Drawing.Point(87, 23)
        Me.nupdnPoint.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupdnPoint.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nupdnPoint.Name = "nupdnPoint"
        Me.nupdnPoint.Size = New System.Drawing.Size(136, 20)
        Me.nupdnPoint.TabIndex = 24
        Me.nupdnPoint.ThousandsSeparator = True
        Me.nupdnPoint.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Point : "
        '
        'grpDigitalSignal
        '
        Me.grpDigitalSignal.Controls.Add(Me.nupdnBitFreq)
        Me.grpDigitalSignal.Controls.Add(Me.Label6)
        Me.grpDigitalSignal.Controls.Add(Me.nupdnBitPeriod)
        Me.grpDigitalSignal.Controls.Add(Me.nupdnBitPoint)
        Me.grpDigitalSignal.Controls.Add(Me.Label5)
        Me.grpDigitalSignal.Controls.Add(Me.Label4)
        Me.grpDigitalSignal.Controls.Add(Me.cboBits)
        Me.grpDigitalSignal.Controls.Add(Me.Label3)
        Me.grpDigitalSignal.Controls.Add(Me.txtBinaryData)
        Me.grpDigitalSignal.Controls.Add(Me.Label2)
        Me.grpDigitalSignal.Controls.Add(Me.grpRS232)
        Me.grpDigitalSignal.Location = New System.Drawing.Point(7, 41)
        Me.grpDigitalSignal.Name = "grpDigitalSignal"
        Me.grpDigitalSignal.Size = New System.Drawing.Size(235, 293)
        Me.grpDigitalSignal.TabIndex = 25
        Me.grpDigitalSignal.TabStop = False
        Me.grpDigitalSignal.Text = "Digital Signal Parameter"
        '
        'nupdnBitFreq
        '
        Me.nupdnBitFreq.DecimalPlaces = 3
        Me.nupdnBitFreq.Location = New System.Drawing.Point(91, 77)
        Me.nupdnBitFreq.Maximum = New Decimal(New Integer() {200000000, 0, 0, 0})
        Me.nupdnBitFreq.Name = "nupdnBitFreq"
        Me.nupdnBitFreq.Size = New System.Drawing.Size(138, 20)
        Me.nupdnBitFreq.TabIndex = 10
        Me.nupdnBitFreq.ThousandsSeparator = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Baud Rate:"
        '
        'nupdnBitPeriod
        '
        Me.nupdnBitPeriod.DecimalPlaces = 3
        Me.nupdnBitPeriod.Location = New System.Drawing.Point(91, 48)
        Me.nupdnBitPeriod.Maximum = New Decimal(New Integer() {1358954496, 953674, 0, 0})
        Me.nupdnBitPeriod.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.nupdnBitPeriod.Name = "nupdnBitPeriod"
        Me.nupdnBitPeriod.Size = New System.Drawing.Size(138, 20)
        Me.nupdnBitPeriod.TabIndex = 8
        Me.nupdnBitPeriod.ThousandsSeparator = True
        Me.nupdnBitPeriod.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nupdnBitPoint
        '
        Me.nupdnBitPoint.Location = New System.Drawing.Point(91, 17)
        Me.nupdnBitPoint.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nupdnBitPoint.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupdnBitPoint.Name = "nupdnBitPoint"
        Me.nupdnBitPoint.Size = New System.Drawing.Size(138, 20)
        Me.nupdnBitPoint.TabIndex = 7
        Me.nupdnBitPoint.ThousandsSeparator = True
        Me.nupdnBitPoint.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Bit Point:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Bit Period(us):"
        '
        'cboBits
        '
        Me.cboBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBits.FormattingEnabled = True
        Me.cboBits.Location = New System.Drawing.Point(90, 216)
        Me.cboBits.Name = "cboBits"
        Me.cboBits.Size = New System.Drawing.Size(138, 21)
        Me.cboBits.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Bits:"
        '
        'txtBinaryData
        '
        Me.txtBinaryData.Location = New System.Drawing.Point(90, 245)
        Me.txtBinaryData.Name = "txtBinaryData"
        Me.txtBinaryData.Size = New System.Drawing.Size(138, 20)
        Me.txtBinaryData.TabIndex = 1
        Me.txtBinaryData.Text = "01001100"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 247)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Binary Data:"
        '
        'grpRS232
        '
        Me.grpRS232.BackColor = System.Drawing.Color.Transparent
        Me.grpRS232.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.grpRS232.Controls.Add(Me.cboStopBit)
        Me.grpRS232.Controls.Add(Me.lblStopBit)
        Me.grpRS232.Controls.Add(Me.cboParity)
        Me.grpRS232.Controls.Add(Me.lblParity)
        Me.grpRS232.Controls.Add(Me.cboBaudrate)
        Me.grpRS232.Controls.Add(Me.lblBaudRate)
        Me.grpRS232.Location = New System.Drawing.Point(0, 101)
        Me.grpRS232.Name = "grpRS232"
        Me.grpRS232.Size = New System.Drawing.Size(235, 76)
        Me.grpRS232.TabIndex = 17
        Me.grpRS232.TabStop = False
        '
        'cboStopBit
        '
        Me.cboStopBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStopBit.FormattingEnabled = True
        Me.cboStopBit.Location = New System.Drawing.Point(91, 44)
        Me.cboStopBit.Name = "cboStopBit"
        Me.cboStopBit.Size = New System.Drawing.Size(138, 21)
        Me.cboStopBit.TabIndex = 22
        '
        'lblStopBit
        '
        Me.lblStopBit.AutoSize = True
        Me.lblStopBit.Location = New System.Drawing.Point(9, 44)
        Me.lblStopBit.Name = "lblStopBit"
        Me.lblStopBit.Size = New System.Drawing.Size(47, 13)
        Me.lblStopBit.TabIndex = 21
        Me.lblStopBit.Text = "Stop Bit:"
        '
        'cboParity
        '
        Me.cboParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParity.FormattingEnabled = True
        Me.cboParity.Location = New System.Drawing.Point(91, 16)
        Me.cboParity.Name = "cboParity"
        Me.cboParity.Size = New System.Drawing.Size(138, 21)
        Me.cboParity.TabIndex = 20
        '
        'lblParity
        '
        Me.lblParity.AutoSize = True
        Me.lblParity.Location = New System.Drawing.Point(9, 16)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(70, 13)
        Me.lblParity.TabIndex = 19
        Me.lblParity.Text = "Parity Check:"
        '
        'cboBaudrate
        '
        Me.cboBaudrate.FormattingEnabled = True
        Me.cboBaudrate.Location = New System.Drawing.Point(91, 16)
        Me.cboBaudrate.Name = "cboBaudrate"
        Me.cboBaudrate.Size = New System.Drawing.Size(138, 21)
        Me.cboBaudrate.TabIndex = 18
        Me.cboBaudrate.Visible = False
        '
        'lblBaudRate
        '
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(9, 17)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(61, 13)
        Me.lblBaudRate.TabIndex = 17
        Me.lblBaudRate.Text = "Baud Rate:"
        Me.lblBaudRate.Visible = False
        '
        'dlgWaveformSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(595, 373)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblPreview)
        Me.Controls.Add(Me.lblWaveform)
        Me.Controls.Add(Me.cboWaveform)
        Me.Controls.Add(Me.picPreviewWave)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.grpDigitalSignal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgWaveformSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Waveform Setting"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picPreviewWave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SymmNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnDampFact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnZeroCross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnDuty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnCycle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLevelLo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnLevelHi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDigitalSignal.ResumeLayout(False)
        Me.grpDigitalSignal.PerformLayout()
        CType(Me.nupdnBitFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnBitPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupdnBitPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRS232.ResumeLayout(False)
        Me.grpRS232.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picPreviewWave As System.Windows.Forms.PictureBox
    Friend WithEvents cboWaveform As System.Windows.Forms.ComboBox
    Friend WithEvents lblWaveform As System.Windows.Forms.Label
    Friend WithEvents lblPreview As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nupdnDuty As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDuty As System.Windows.Forms.Label
    Friend WithEvents nupdnPhase As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPhase As System.Windows.Forms.Label
    Friend WithEvents nupdnCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCycle As System.Windows.Forms.Label
    Friend WithEvents nupdnLevelLo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents nupdnLevelHi As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents nupdnFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents nupdnPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents nupdnPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nupdnZeroCross As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupdnDampFact As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupdnCF As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCF As System.Windows.Forms.Label
    Friend WithEvents chkDistribution As System.Windows.Forms.CheckBox
    Friend WithEvents grpDigitalSignal As System.Windows.Forms.GroupBox
    Friend WithEvents txtBinaryData As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBits As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nupdnBitFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nupdnBitPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupdnBitPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpRS232 As System.Windows.Forms.GroupBox
    Friend WithEvents cboStopBit As System.Windows.Forms.ComboBox
    Friend WithEvents lblStopBit As System.Windows.Forms.Label
    Friend WithEvents cboParity As System.Windows.Forms.ComboBox
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents cboBaudrate As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SymmNum As System.Windows.Forms.NumericUpDown
End Class
