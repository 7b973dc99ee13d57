' Builds one block of samples for an analog shape, a noise type or a line-coded bit pattern,
' previews it, and on OK hands the samples to the active editor or to dlgMath. Each control
' handler stores its value in a field and calls DrawGraphic. DrawGraphic sets PointCount;
' DrawPreviewGraphic then resizes Pts, draws the grid, calls FunctionGen to fill Pts, and overlays
' the trace and an optional histogram. The point count, period and frequency controls are kept
' consistent through the ChangePoint, ChangePeriod and ChangeFreq flags, and the bit point, bit
' period and bit rate controls through ChangeDigitalParameter. Option Compare Text makes the
' string comparisons and Select Case tests here case-insensitive.
Option Compare Text
Public Class dlgWaveformSetting
    Dim bmpEditor As Bitmap
    Dim MP As MyCanvas
    ''' <summary>
    ''' Samples of the shape being built. DrawPreviewGraphic resizes them to PointCount on every
    ''' draw, FunctionGen fills them and OK passes them on. Indices run from 0 to PointCount - 1.
    ''' </summary>
    Dim Pts() As Double
    ''' <summary>
    ''' Grid box in canvas units, rebuilt on every draw. EditWidth is the sample count, and EditTop
    ''' - EditHeight up to EditTop spans -DefaultVpp to DefaultVpp. That is the level range shown
    ''' and the range the histogram bins cover.
    ''' </summary>
    Public EditWidth, EditHeight, EditTop, EditLeft As Double
    Public EditXDiv, EditYDiv As Double
    Public ZoomR As Integer
    ''' <summary>
    ''' Sample count of one generated block. Digital codes use TotalDataBits times the bit point
    ''' count, and the other shapes copy nupdnPoint. DrawGraphic refreshes it before each draw, so
    ''' handlers that set it only affect what is drawn next.
    ''' </summary>
    Dim PointCount As Integer = 2000            ' 點
    Dim Degree As Double = 90                   ' 角度
    Dim Cycle As Double = 2                     ' 週期數
    Dim Offset As Double = 0.25                 ' 偏移量
    Dim Vp As Double = 0.5                      ' 正負峰值
    Dim Duty As Double = 50                     ' 工作週期
    Dim ZeroCross As Integer = 3                ' Sinc零交叉點
    ''' <summary>
    ''' Exponent per full 360 degrees for the exponential shapes. With -5, a point at 360 degrees
    ''' uses exp(-5), about 0.0067, of the span.
    ''' </summary>
    Dim DampFact As Double = -5                 ' 倍數
    ''' <summary>
    ''' Read from nupdnCF. The noise cases multiply it by 0.66 (Gaussian) or 3.2857 (Rayleigh) to
    ''' get the divisor that scales each random sample.
    ''' </summary>
    Dim Cf As Single = 4                        ' CF值
    Dim VHi, VLo As Long                        ' Vhi, Vlo
    ''' <summary>
    ''' Width in degrees of the ramp's rising parts, set from SymmNum as percent times 1.8. A 0 is
    ''' replaced by 0.18 at draw time, so the slopes never divide by zero.
    ''' </summary>
    Dim Symm As Double                          ' 斜變上升或下降百分比
    ''' <summary>
    ''' In Hz. It is replaced by ActiveForm1.SampleRate whenever an editor exists, and the period in
    ''' seconds is PointCount / SampleRate.
    ''' </summary>
    Dim SampleRate As Double = 200000000            ' 採樣率
    Dim Freq As Double = 100000
    Dim Period As Double = 0.00001
    ''' <summary>
    ''' These three flags stop the point, period and frequency handlers from recomputing each other.
    ''' The handler that runs first sets its own flag and writes the other two controls. Their
    ''' handlers see the flag and skip, and the first handler clears its flag in Finally.
    ''' </summary>
    Dim ChangePoint As Boolean = False          ' 點改變
    Dim ChangePeriod As Boolean = False         ' 週期改變
    Dim ChangeFreq As Boolean = False           ' 頻率改變
    Dim FormLoaded As Boolean = False           ' 表單已載入
    ''' <summary>
    ''' Same guard for the bit point, bit period and bit rate controls. A handler clears it just
    ''' before writing its own control, so the clamped value runs through the handler once more.
    ''' </summary>
    Dim ChangeDigitalParameter As Boolean = False   ' 數位參數改變
    ' ===================================================
    ' RS232參數
    Dim StartBit As Integer = 1                       ' 開始位
    Dim ParityBit As Integer = 1                      ' 奇偶校驗位
    Dim StopBit As Single = 1                         ' 停止位
    Dim DataBits As Integer = 8                       ' 數據位
    ''' <summary>
    ''' Sum of start, data, parity and stop slots. It is a Single because 1.5 stop bits give
    ''' fractional totals such as 11.5.
    ''' </summary>
    Dim TotalDataBits As Single = 0                   ' 總數據位
    Dim AMILast1Level As Double                       ' Bipolar-AMI: last mark of the latest draw
    ' ===================================================
    ' 分佈圖機關
    Dim dg As Graphics
    ''' <summary>
    ''' FunctionGen overwrites this with the grid's pixel height plus one each time it builds a
    ''' histogram.
    ''' </summary>
    Dim ClassNumber As Integer = 21                 ' 產生區間數
    Dim IntervalWidth As Single                     ' 區間寬度
    Dim Range As Single                             ' 全距
    Dim MinValue As Single                          ' 最小值
    Dim MaxValue As Single                          ' 最大值
    ''' <summary>
    ''' Histogram counts: entry k counts samples whose level rounds to MinValue + k * IntervalWidth.
    ''' It stays Nothing until the first histogram is built, which DrawPreviewGraphic checks before
    ''' drawing one.
    ''' </summary>
    Dim H() As Integer                              ' 巢狀分佈
    Dim HMax As Integer                             ' 最大值
    ''' <summary>
    ''' Title text shown before the sample rate; Activated sets it by language.
    ''' </summary>
    Public TitlePrefix As String
    ' ===================================================
    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' The selection below is made by index, so the item order must line up with the WaveForms
        ' values. FunctionGen and the other handlers dispatch on the lowercased item text, so the
        ' item texts and the Case labels must match.
        cboWaveform.Items.Clear()
        cboWaveform.Items.Add("Sine")
        cboWaveform.Items.Add("Triangle")
        cboWaveform.Items.Add("Square")
        cboWaveform.Items.Add("Ramp")
        cboWaveform.Items.Add("Sinc")
        cboWaveform.Items.Add("Exp Rise")
        cboWaveform.Items.Add("Exp Fall")
        cboWaveform.Items.Add("Uniform Noise")
        cboWaveform.Items.Add("Gaussian Noise")
        cboWaveform.Items.Add("Rayleigh Noise")
        cboWaveform.Items.Add("DC")
        cboWaveform.Items.Add("NRZ-L")
        cboWaveform.Items.Add("NRZI")
        cboWaveform.Items.Add("Bipolar-AMI")
        cboWaveform.Items.Add("Pseudoternary")
        cboWaveform.Items.Add("Manchester")
        cboWaveform.Items.Add("Differential Manchester")
        cboWaveform.Items.Add("RS232")
        ' Setting the index raises SelectedIndexChanged here, so the Sine control layout is
        ' arranged and a preview drawn before Load runs.
        cboWaveform.SelectedIndex = WaveForms.Sine
        ' 在 InitializeComponent() 呼叫之後加入組態程式碼。

    End Sub

    Private Sub dlgWaveformSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The point spinner cannot go past DefaultPoints, the same cap the period and frequency
        ' handlers apply.
        nupdnPoint.Maximum = DefaultPoints
        ' ===================================================
        ' 波特率
        cboBaudrate.Items.Clear()
        cboBaudrate.Items.Add("2400")
        cboBaudrate.Items.Add("4800")
        cboBaudrate.Items.Add("7200")
        cboBaudrate.Items.Add("9600")
        cboBaudrate.Items.Add("14400")
        cboBaudrate.Items.Add("19200")
        cboBaudrate.Items.Add("38400")
        cboBaudrate.Items.Add("57600")
        cboBaudrate.Items.Add("115200")
        cboBaudrate.Items.Add("128000")
        ' The bit handlers do not read the baud list. They overwrite its text with the bit rate
        ' they compute.
        cboBaudrate.SelectedIndex = 0
        ' 奇偶校驗
        cboParity.Items.Clear()
        cboParity.Items.Add("None")
        cboParity.Items.Add("Even")
        cboParity.Items.Add("Odd")
        cboParity.SelectedIndex = 0
        ' 數據位
        cboBits.Items.Clear()
        cboBits.Items.Add("4")
        cboBits.Items.Add("5")
        cboBits.Items.Add("6")
        cboBits.Items.Add("7")
        cboBits.Items.Add("8")
        ' Selecting index 0 raises cboBits_TextChanged through SelectedIndexChanged. DataBits
        ' becomes 4 and the binary text is fitted to 4 digits before the frame size below is
        ' computed.
        cboBits.SelectedIndex = 0
        ' 停止位
        cboStopBit.Items.Clear()
        cboStopBit.Items.Add("1")
        cboStopBit.Items.Add("1.5")
        cboStopBit.Items.Add("2")
        ' Index 0 gives one stop bit. Its handler changes StopBit only while RS232 is the selected
        ' shape.
        cboStopBit.SelectedIndex = 0
        ' ===================================================
        ' 插入點
        If Me.grpDigitalSignal.Visible = True Then
            TotalDataBits = (StartBit + DataBits + ParityBit) + StopBit
            PointCount = TotalDataBits * CSng(nupdnBitPoint.Value)
        Else
            PointCount = nupdnPoint.Value
        End If
        ' If afgselectvalue.selectvalue is 0, both level limits are set to ±32767. If it is 1,
        ' existing levels are pulled inside ±511. Any other value leaves them unchanged.
        Select Case afgselectvalue.selectvalue
            Case 0
                nupdnLevelLo.Value = -32767
                nupdnLevelHi.Value = 32767
            Case 1
                If nupdnLevelLo.Value < -511 Then nupdnLevelLo.Value = -511
                If nupdnLevelHi.Value > 511 Then nupdnLevelHi.Value = 511
        End Select
        Degree = nupdnPhase.Value                   ' 角度
        Cycle = nupdnCycle.Value                    ' 週期數
        VHi = nupdnLevelHi.Value
        VLo = nupdnLevelLo.Value
        ' The analog shapes are built as Offset ± Vp. VHi 100 and VLo -20 give Offset 40 and Vp
        ' 60, so a sine swings from -20 to 100.
        Offset = (VHi + VLo) / 2                    ' 偏移量
        Vp = (VHi - VLo) / 2                        ' 正負峰值

        EditHeight = 2 * DefaultVpp              '建立編輯高度變數(供繪圖用)
        EditWidth = PointCount                ' 建立編輯寬度變數(供繪圖用)
        EditTop = DefaultVpp                     '建立編輯上變數(供繪圖用)
        EditLeft = 0                            '建立編輯左變數(供繪圖用)
        ' 採樣率
        If Not (ActiveForm1 Is Nothing) Then
            SampleRate = ActiveForm1.SampleRate
        End If
        ' Period and frequency follow from the block length. 2000 points at 200,000,000 samples
        ' per second give 0.00001 s, shown as 10 microseconds, and 100000 Hz.
        Period = PointCount / SampleRate
        nupdnPeriod.Value = Period * 1000000
        Freq = 1 / Period
        nupdnFreq.Value = Freq
        FormLoaded = True
        ' ===================================================
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnOK.Click

        ' The owner form's name decides where the samples go. LCase on both sides makes the match
        ' case-insensitive.
        Select Case LCase(Me.Owner.Name)
            Case LCase("Form1"), LCase("MDIMain")
                ' With no active editor, one is opened before the points are made, since some
                ' codes start from its level.
                If ActiveForm1 Is Nothing Then
                    mdiMain.ShowNewActiveForm(False)
                End If
                ' Pts is regenerated here rather than reused, so a noise shape inserts a fresh
                ' random draw, not the one shown in the preview.
                DrawGraphic()
                ActiveForm1.FillPointToWaveArray(Pts)
                If Trim(LCase(cboWaveform.Text)) = "bipolar-ami" Then ActiveForm1.Bipolar_AMI_Last1Level = AMILast1Level
                ActiveForm1.SaveToUndo()
                ActiveForm1.RedrawForm(True)
            Case LCase("dlgMath")
                DrawGraphic()
                ' For dlgMath the samples become its Oper2, and no editor is touched.
                dlgMath.Oper2 = Pts
        End Select
        ' Any other owner still closes with OK but receives no samples.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub updnPoint_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Draws the whole preview on an off-screen canvas and copies it to g with one DrawImage. The
    ''' order is grid and labels first, then FunctionGen to fill Pts, then the step trace and the
    ''' optional histogram. The Paint handler calls it with the control's Graphics and DrawGraphic
    ''' with one it creates. FunctionGen is called only from here, so every sample set, including
    ''' the one OK inserts, comes through this method.
    ''' </summary>
    Sub DrawPreviewGraphic(ByRef g As Graphics)
        Dim tc As Cursor
        Try
            tc = Me.Cursor
            Me.Cursor = Cursors.WaitCursor
            Dim p As Point()
            Dim gridstr As String
            Dim gmx As Double = 0
            Dim gb As Brush
            Dim gradius As Integer
            ' 設定筆刷
            Dim pn As New Pen(Color.Black)
            ' 設定座標系大小
            gradius = 11
            Dim gmysize As Size
            '======================
            ' 設定座標
            Dim gr As Double = 0.12
            Dim x, y, gscalex As Double
            Dim i As Integer
            Dim fontx As Single = 10
            Dim minx, miny, scalex As Double
            Dim sfont As Font
            Dim MidP As Point()
            Dim sPt() As Point

            ' ===================================================
            EditHeight = 2 * DefaultVpp             '建立編輯高度變數(供繪圖用)
            EditWidth = PointCount                 ' 建立編輯寬度變數(供繪圖用)
            EditTop = DefaultVpp                     '建立編輯上變數(供繪圖用)
            EditLeft = 0                            '建立編輯左變數(供繪圖用)
            ' With zero height or width nothing is drawn and Pts keeps its previous size. Exit Sub
            ' still passes through Finally, which restores the cursor.
            If EditHeight = 0 Or EditWidth = 0 Then Exit Sub
            ReDim Pts(PointCount - 1)
            ' The label font scales from 11 by the smaller of the preview's width and height
            ' ratios to DefaultFormSize. A ratio of 0.3 gives 3.3, stored as 3 in the Integer,
            ' then raised to the minimum of 4.
            x = picPreviewWave.Width / DefaultFormSize.Width
            y = picPreviewWave.Height / DefaultFormSize.Height
            If x <= y Then
                gradius = gradius * x
            Else
                gradius = gradius * y
            End If
            If gradius < 4 Then gradius = 4
            sfont = New Font("Arial", gradius)
            ReDim sPt(EditWidth - 1)
            MP = New MyCanvas(picPreviewWave.ClientSize.Width, _
            picPreviewWave.ClientSize.Height, picPreviewWave.BackColor)
            MP.MyGraphic.Clear(picPreviewWave.BackColor)
            ' Margins around the grid in canvas units. The canvas is 115% of EditHeight tall with
            ' its top 5% above EditTop, leaving 10% below the grid for the index labels. It is
            ' 112% of EditWidth wide and starts 9.6% left of sample 0 for the level labels, which
            ' leaves 2.4% on the right.
            MP.CustomHeight = -EditHeight * 1.15
            MP.CustomWidth = EditWidth * (gr + 1)
            MP.CustomLeft = EditLeft - EditWidth * 0.8 * gr
            MP.CustomTop = EditTop + EditHeight * 0.05
            ' 設定網格顏色
            gb = New SolidBrush(GridBackgroundColor)
            ' Only the grid box gets GridBackgroundColor; the margins keep the back color from the
            ' Clear above.
            MP.MyGraphic.FillRectangle(gb, MP.CXtoPix(EditLeft), MP.CYtoPix(EditTop), MP.CWtoPix(EditWidth), MP.CHtoPix(EditHeight))

            '繪製網格水平線
            pn.Color = GridPrimaryColor
            ' Nine horizontal lines at eighths of the range from EditTop - EditHeight up to
            ' EditTop. Each is labelled, left of the grid, with its level rounded to a whole
            ' number.
            miny = EditTop - EditHeight
            For gmx = 0 To 8
                gscalex = miny + (gmx * EditHeight / 8)
                MP.MyGraphic.DrawLine(pn, MP.CXtoPix(EditLeft), MP.CYtoPix(gscalex), _
                    MP.CXtoPix(EditWidth + EditLeft), MP.CYtoPix(gscalex))

                gridstr = Format(gscalex, "0")
                gmysize = TextRenderer.MeasureText(gridstr, sfont)
                ' The bottom line's label (gmx 0) is shifted up by 0.8 of its height instead of
                ' being centred at 0.5.
                If gmx > 0 Then
                    MP.MyGraphic.DrawString(gridstr, sfont, Brushes.Black, MP.CXtoPix(EditLeft) - gmysize.Width - 2, MP.CYtoPix(gscalex) - gmysize.Height * 0.5)
                Else
                    MP.MyGraphic.DrawString(gridstr, sfont, Brushes.Black, MP.CXtoPix(EditLeft) - gmysize.Width - 2, MP.CYtoPix(gscalex) - gmysize.Height * 0.8)
                End If
            Next
            minx = EditLeft
            ' Digital codes get one vertical division per bit slot (TotalDataBits), the other
            ' shapes 10. A count of 0 or less falls back to 10, so the division below never
            ' divides by zero.
            If grpDigitalSignal.Visible = True Then
                fontx = TotalDataBits
            End If
            If fontx <= 0 Then
                fontx = 10
            End If
            For gmx = 0 To fontx
                scalex = minx + (gmx * EditWidth / fontx)
                MP.MyGraphic.DrawLine(pn, MP.CXtoPix(scalex), MP.CYtoPix(EditTop - EditHeight), _
                MP.CXtoPix(scalex), MP.CYtoPix(EditTop))
                ' Each vertical line is labelled with its sample index. The last label moves left
                ' by one average character width more than centring would.
                gridstr = CInt(scalex)
                gmysize = TextRenderer.MeasureText(gridstr, sfont)
                If gmx < fontx Then
                    MP.MyGraphic.DrawString(gridstr, sfont, Brushes.Black, MP.CXtoPix(scalex) - gmysize.Width / 2, MP.CYtoPix(EditTop - EditHeight) + 2)
                Else
                    MP.MyGraphic.DrawString(gridstr, sfont, Brushes.Black, MP.CXtoPix(scalex) - (gmysize.Width / gridstr.Length + gmysize.Width / 2), MP.CYtoPix(EditTop - EditHeight) + 2)
                End If
            Next
            ' A For loop over a Double stops on whole steps. With a fractional count such as 11.5
            ' (RS232, 1.5 stop bits) it draws lines up to 11 and ends with gmx 12; since 12 <
            ' 12.5, the right edge at 11.5 is drawn here. With a whole count gmx ends at count +
            ' 1, so this is skipped.
            If gmx < fontx + 1 Then
                gmx = fontx
                scalex = minx + (gmx * EditWidth / fontx)
                MP.MyGraphic.DrawLine(pn, MP.CXtoPix(scalex), MP.CYtoPix(EditTop - EditHeight), _
                MP.CXtoPix(scalex), MP.CYtoPix(EditTop))
            End If

            ' FunctionGen must run after MP is rebuilt above, because its histogram part reads
            ' MP's pixel mapping to size the bins.
            FunctionGen()
            ' MidP holds two points per sample, (i, Pts(i)) and (i + 1, Pts(i)), so DrawLines
            ' draws each sample as a flat step up to the next index. 2000 samples give 4000
            ' points.
            MidP = New Point(UBound(sPt) * 2 + 1) {}
            For i = 0 To UBound(Pts)
                sPt(i).X = MP.CXtoPix(i + EditLeft)
                sPt(i).Y = MP.CYtoPix(Pts(i + EditLeft))
                MidP(i * 2).X = MP.CXtoPix(i + EditLeft)
                MidP(i * 2).Y = MP.CYtoPix(Pts(i + EditLeft))
                MidP(i * 2 + 1).X = MP.CXtoPix(i + 1 + EditLeft)
                MidP(i * 2 + 1).Y = MidP(i * 2).Y
            Next i
            pn.Color = Color.Red
            MP.MyGraphic.DrawLines(pn, MidP)
            ' The histogram is drawn only when H exists and the distribution box is both shown and
            ' ticked.
            If Not H Is Nothing And chkDistribution.Checked = True _
                And chkDistribution.Visible = True Then   ' 有採樣數及已劃圖的話就可劃出分佈圖
                ReDim p(UBound(H))
                Dim gmaxH As Double
                ' The count axis tops out at the next multiple of 10 above HMax: 37 gives 40, and
                ' 40 gives 50. The eleven labels along the top edge mark tenths of it, so 0, 4, 8
                ' up to 40 in the first case.
                gmaxH = (Int(HMax / 10) * 10) + 10
                minx = EditLeft
                For gmx = 0 To 10               ' 刻度
                    scalex = minx + (gmx * EditWidth / 10)
                    gridstr = gmaxH / 10 * gmx
                    gmysize = TextRenderer.MeasureText(gridstr, sfont)
                    MP.MyGraphic.DrawString(gridstr, sfont, Brushes.BlueViolet, MP.CXtoPix(scalex) - gmysize.Width / 2, MP.CYtoPix(EditTop) - gmysize.Height)
                Next
                For gmx = 0 To UBound(p)
                    ' Each bin becomes a point whose x is its count, scaled so that gmaxH spans
                    ' the grid width, and whose y is the bin's level. The points are joined as a
                    ' smooth curve.
                    p(gmx).X = MP.CXtoPix(H(gmx) * EditWidth / gmaxH)
                    p(gmx).Y = MP.CYtoPix(gmx * IntervalWidth + MinValue)
                Next
                MP.MyGraphic.DrawCurve(Pens.BlueViolet, p)
            End If
            g.DrawImage(MP.Mybmp, 0, 0)
            pn.Dispose() : sfont.Dispose() : gb.Dispose()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' tc is Nothing only if the exception came before the cursor was read.
            If Not (tc Is Nothing) Then Me.Cursor = tc
        End Try
    End Sub

    ''' <summary>
    ''' Sets PointCount from the controls and draws the preview straight onto the picture box. Every
    ''' value handler calls this; repaints go through picPreviewWave_Paint instead.
    ''' </summary>
    Sub DrawGraphic()
        Dim g As Graphics = picPreviewWave.CreateGraphics
        ' With a bit point count of 0, even a digital code takes its length from nupdnPoint.
        If grpDigitalSignal.Visible = True And nupdnBitPoint.Value > 0 Then
            TotalDataBits = (StartBit + DataBits + ParityBit) + StopBit
            PointCount = TotalDataBits * CSng(nupdnBitPoint.Value)
        Else
            PointCount = nupdnPoint.Value
        End If
        DrawPreviewGraphic(g)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Fills Pts, already sized by DrawPreviewGraphic, with the selected shape. Analog shapes map
    ''' each index to a phase in degrees from Degree and Cycle and use VHi and VLo. The digital
    ''' codes write each bit as a run of nupdnBitPoint equal samples, taking the rightmost text
    ''' digit first. When the histogram is on, Pts is then binned into H.
    ''' </summary>
    Private Sub FunctionGen()
        Try
            Dim ctext As String
            Dim i As Integer
            Dim gx1, gx2, gy1, gy2 As Double
            Dim ri, vi, datai As Integer
            Dim u1, u2 As Double
            Dim Lo As Single = 2.64
            Dim Hi As Single = 1
            Dim HALevel, HDLevel As Double
            Dim m1, a, v1 As Double
            Dim dataSum, dataValue As Integer
            Dim data1 As Double
            Dim parityData As String
            ' The digital codes use these fixed ±DefaultVpp levels, so the level spinners do not
            ' affect them. Differential Manchester negates levels and so depends on LoLevel being
            ' -HiLevel, which these two lines ensure.
            HiLevel = DefaultVpp
            LoLevel = -DefaultVpp
            VHi = nupdnLevelHi.Value
            VLo = nupdnLevelLo.Value
            Offset = (VHi + VLo) / 2            ' 偏移量
            Vp = (VHi - VLo) / 2
            ' Reseeds Rnd from the system timer on each call, so each redraw of a noise shape
            ' shows a new draw.
            Randomize()
            Select Case Trim(LCase(cboWaveform.Text))
                Case "sine"                                                 ' 加入正弦波
                    For i = 0 To UBound(Pts)
                        ' Phase in degrees is Degree plus Cycle full turns spread over the block.
                        ' With 2000 points, Cycle 2 and Degree 90, i = 500 gives 90 + 180 = 270,
                        ' so Pts(500) = -Vp + Offset.
                        gx1 = (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        Pts(i) = Vp * Math.Sin(gx1 * Math.PI / 180) + Offset
                    Next i
                Case "triangle"                                             ' 加入三角波
                    For i = 0 To UBound(Pts)
                        gx1 = (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        gx2 = (Degree + (i + 1) * Cycle * 360 / Pts.Length) Mod 360
                        ' Mod keeps the sign of its left operand, so a negative phase is moved
                        ' into 0 to 360 before the range tests.
                        If gx1 < 0 Then gx1 = 360 + gx1
                        ' Piecewise line through 0 at 0°, Vp at 90°, -Vp at 270° and back to 0 at
                        ' 360°. At 180° the middle segment gives 2Vp - 2Vp = 0.
                        Select Case gx1
                            Case 0 To 90
                                Pts(i) = Vp / 90 * gx1 + Offset
                            Case 90 To 270
                                Pts(i) = 2 * Vp - Vp / 90 * gx1 + Offset
                            Case 270 To 360
                                Pts(i) = -4 * Vp + Vp / 90 * gx1 + Offset
                        End Select
                    Next i
                Case "square"                                               ' 加入方波
                    For i = 0 To UBound(Pts)
                        gx1 = (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        If gx1 < 0 Then gx1 = 360 + gx1
                        Select Case gx1
                            ' The output is high for the first Duty percent of each turn. Duty 50
                            ' puts the switch at 180°, and 180° itself falls into the low case
                            ' because the high range ends just below it.
                            Case 0 To Duty / 100 * 360 - 0.0000001
                                Pts(i) = Vp + Offset
                            Case Duty / 100 * 360 To 360
                                Pts(i) = -Vp + Offset
                        End Select
                    Next i
                Case "ramp"                                                 ' 加入斜波
                    For i = 0 To UBound(Pts)
                        gx1 = (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        If gx1 < 0 Then gx1 = 360 + gx1
                        If Symm = 0 Then Symm = 0.18
                        Select Case gx1
                            ' Three straight parts: up from Offset to Offset + Vp over 0 to Symm,
                            ' down to Offset - Vp at 360 - Symm, then up to Offset at 360. Symm 90
                            ' gives the triangle shape. Symm 36 gives 36° rises and a 288° fall;
                            ' at 36° the middle formula gives 1.25Vp - 0.25Vp = Vp.
                            Case 0 To Symm
                                Pts(i) = Vp / Symm * gx1 + Offset
                            Case Symm To 360 - Symm
                                Pts(i) = 360 / (360 - 2 * Symm) * Vp - _
                                    2 * Symm / (360 - 2 * Symm) * Vp / Symm * gx1 + Offset
                            Case 360 - Symm To 360
                                Pts(i) = -(360 / Symm) * Vp + Vp / Symm * gx1 + Offset
                        End Select
                    Next i
                Case "sinc"                                                 ' 加入弦波
                    For i = 0 To UBound(Pts)
                        ' The phase is shifted to run from -180° to 180°, and the value is
                        ' Vp/ZeroCross times sin(ZeroCross·x)/x with x in radians. This tends to
                        ' Vp at x = 0, the case set directly below so the division by zero is
                        ' avoided.
                        gx1 = -180 + (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        If gx1 = 0 Then
                            Pts(i) = Vp + Offset
                        Else
                            Pts(i) = Vp / ZeroCross * (Math.Sin(ZeroCross * gx1 * Math.PI / 180) / (gx1 * Math.PI / 180)) + Offset
                        End If

                    Next i
                Case "exp rise"                                             ' 加入指數增加
                    For i = 0 To UBound(Pts)
                        gx1 = (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        If gx1 < 0 Then gx1 = 360 + gx1
                        ' The first sample is pinned to VLo, and the rest follow VLo + (VHi -
                        ' VLo)(1 - e^(phase·DampFact/360)). With DampFact -5, a phase of 180°
                        ' gives 1 - e^-2.5, about 92% of the span.
                        If i = 0 Then
                            Pts(i) = 0 + VLo
                        Else
                            gx1 = gx1 / (360 / DampFact)
                            ' Results below VLo are held at VLo. A positive DampFact puts every
                            ' sample there, since the exponential is then at least 1.
                            If (VHi - VLo) * (1 - Math.Exp(gx1)) < 0 Then
                                Pts(i) = VLo
                            Else
                                Pts(i) = (VHi - VLo) * (1 - Math.Exp(gx1)) + VLo
                            End If
                        End If
                    Next i
                Case "exp fall"                                             ' 加入指數減少
                    For i = 0 To UBound(Pts)
                        gx1 = (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        If gx1 < 0 Then gx1 = 360 + gx1
                        If i = 0 Then
                            ' The first sample is Vp + Offset, which equals VHi. The rest follow
                            ' VLo + (VHi - VLo)e^(phase·DampFact/360), with values above VHi held
                            ' at VHi.
                            Pts(i) = Vp + Offset
                        Else
                            gx1 = gx1 / (360 / DampFact)
                            If (VHi - VLo) * Math.Exp(gx1) + VLo > VHi Then
                                Pts(i) = VHi
                            Else
                                Pts(i) = (VHi - VLo) * Math.Exp(gx1) + VLo
                            End If
                        End If
                    Next i
                Case "uniform noise"                                        ' 加入平均分佈雜訊
                    For i = 0 To UBound(Pts)
                        gx1 = (Degree + i * Cycle * 360 / Pts.Length) Mod 360
                        ' Rnd is in [0, 1), so each sample lies in [Offset - Vp, Offset + Vp),
                        ' which is [VLo, VHi).
                        Pts(i) = 2 * Vp * (Rnd() - 0.5) + Offset
                    Next i
                Case "gaussian noise"                                       ' 加入高斯雜訊
                    ' Hi and Lo are reused here as the peak Vp and the divisor from Cf, not as
                    ' levels.
                    Hi = Vp
                    Lo = Cf * 0.66
                    For i = 0 To UBound(Pts)
                        u1 = Rnd()
                        u2 = Rnd()
                        gy1 = (-2 * Math.Log10(u1)) ^ 0.5 * Math.Cos(2 * Math.PI * u2)
                        ' Mod binds more loosely than / and *, so the scaled sample gy1 / Lo * Hi
                        ' is folded by Mod Hi to a magnitude below |Vp|. It keeps its sign, and
                        ' then Offset is added.
                        gy2 = gy1 / Lo * Hi Mod Hi + Offset
                        Pts(i) = gy2
                    Next i
                Case "rayleigh noise"                                       ' 加入雷利分佈雜訊
                    Hi = Vp
                    Lo = Cf * 3.2857
                    For i = 0 To UBound(Pts)
                        u1 = Rnd()
                        ' 1 - u1 lies in (0, 1], so the logarithm is defined and the square root
                        ' is taken of a non-negative number. The sample is therefore never
                        ' negative and folds into [0, |Vp|) above Offset.
                        gy1 = 5 * (-2 * Math.Log(1 - u1)) ^ 0.5
                        gy2 = gy1 / Lo * Hi Mod Hi + Offset
                        Pts(i) = gy2
                    Next i
                Case "dc"                                                   ' 加入直流
                    For i = 0 To UBound(Pts)
                        ' DC uses only the low level, which this shape's layout labels as the
                        ' single Level.
                        Pts(i) = VLo
                    Next i
                Case "nrz-l"                                   ' 加入數位信號 「NRZ-L」
                    i = 0
                    ' The last index written is DataBits · bitpoints - 1. If that exceeds Pts, the
                    ' code stops and the samples keep the zeros ReDim gave them.
                    If (DataBits - 1) * nupdnBitPoint.Value + (nupdnBitPoint.Value - 1) > UBound(Pts) Then Debug.Print("陣列範圍不足") : Exit Sub
                    ' Reversing the text makes the rightmost digit bit 0. With 8 bits, "00000001"
                    ' puts the 1 in the first bit slot and the seven 0s after it.
                    ctext = StrReverse(txtBinaryData.Text)
                    For ri = 0 To DataBits - 1
                        datai = Val(Mid(ctext, ri + 1, 1))
                        ' NRZ-L maps 0 to HiLevel and 1 to LoLevel. A missing digit reads as 0
                        ' through Val.
                        Select Case datai
                            Case 0
                                v1 = HiLevel
                            Case 1
                                v1 = LoLevel
                        End Select
                        For vi = 0 To nupdnBitPoint.Value - 1
                            Pts(ri * nupdnBitPoint.Value + vi) = v1
                        Next vi
                    Next ri
                Case "nrzi"                        ' NRZI
                    If (DataBits - 1) * nupdnBitPoint.Value + (nupdnBitPoint.Value - 1) > UBound(Pts) Then Debug.Print("陣列範圍不足") : Exit Sub
                    ' The starting level follows the sign of the editor's sample at its insertion
                    ' position, so ActiveForm1 must exist for this code.
                    If ActiveForm1.Pts(ActiveForm1.InsertPosition) >= 0 Then
                        m1 = HiLevel
                    Else
                        m1 = LoLevel
                    End If
                    ctext = StrReverse(txtBinaryData.Text)
                    For ri = 0 To DataBits - 1
                        dataValue = Val(Mid(ctext, ri + 1, 1))
                        ' Only a 1 flips the level, and only when the level is exactly HiLevel or
                        ' LoLevel. "0110" with 4 bits, read right to left, holds, flips, flips,
                        ' holds.
                        If dataValue = 1 Then               ' 遇到 1 時就反向
                            a = m1
                            If a = HiLevel Then
                                m1 = LoLevel
                            ElseIf a = LoLevel Then
                                m1 = HiLevel
                            End If
                        End If
                        For vi = 0 To nupdnBitPoint.Value - 1   ' 檢查數值直到一個訊號的尾端
                            Pts(ri * nupdnBitPoint.Value + vi) = m1
                        Next vi
                    Next ri
                Case "bipolar-ami"               ' 雙極 AMI
                    ' The polarity of the last mark is kept on ActiveForm1; OK writes this draw's
                    ' last mark back, so the alternation carries on across separate insertions
                    ' however often the preview is drawn.
                    v1 = ActiveForm1.Bipolar_AMI_Last1Level
                    If (DataBits - 1) * nupdnBitPoint.Value + (nupdnBitPoint.Value - 1) > UBound(Pts) Then Debug.Print("陣列範圍不足") : Exit Sub
                    ctext = StrReverse(txtBinaryData.Text)
                    For ri = 0 To DataBits - 1
                        dataValue = Val(Mid(ctext, ri + 1, 1))
                        ' Each 0 is ZeroLevel, and each 1 takes the opposite of the previous mark:
                        ' starting from LoLevel, marks 1, 1, 1 give Hi, Lo, Hi. A stored level
                        ' that is neither HiLevel nor LoLevel is used unchanged and never flips.
                        Select Case dataValue
                            Case 0
                                a = ZeroLevel
                            Case 1
                                Select Case v1
                                    Case LoLevel
                                        v1 = HiLevel
                                    Case HiLevel
                                        v1 = LoLevel
                                End Select
                                a = v1
                        End Select
                        ' Clamping keeps ZeroLevel and the stored level inside ±DefaultVpp.
                        If a > HiLevel Then a = HiLevel
                        If a < LoLevel Then a = LoLevel
                        For vi = 0 To nupdnBitPoint.Value - 1
                            Pts(ri * nupdnBitPoint.Value + vi) = a
                        Next vi
                    Next ri
                    AMILast1Level = v1
                Case "pseudoternary"            ' 雙極 Pseudoternary
                    ' Pseudoternary swaps the roles: each 1 is ZeroLevel, and each 0 alternates,
                    ' starting from ActiveForm1.Pseudoternary_Last0Level.
                    m1 = ActiveForm1.Pseudoternary_Last0Level
                    If (DataBits - 1) * nupdnBitPoint.Value + (nupdnBitPoint.Value - 1) > UBound(Pts) Then Debug.Print("陣列範圍不足") : Exit Sub
                    ctext = StrReverse(txtBinaryData.Text)
                    For ri = 0 To DataBits - 1
                        datai = Val(Mid(ctext, ri + 1, 1))
                        Select Case datai
                            Case 1
                                HDLevel = ZeroLevel
                            Case 0
                                Select Case m1
                                    Case LoLevel
                                        m1 = HiLevel
                                    Case HiLevel
                                        m1 = LoLevel
                                End Select
                                HDLevel = m1
                        End Select
                        If HDLevel > HiLevel Then HDLevel = HiLevel
                        If HDLevel < LoLevel Then HDLevel = LoLevel
                        For vi = 0 To nupdnBitPoint.Value - 1
                            Pts(ri * nupdnBitPoint.Value + vi) = HDLevel
                        Next vi
                    Next ri
                Case "manchester"               ' Manchester
                    If (DataBits - 1) * nupdnBitPoint.Value + (nupdnBitPoint.Value - 1) > UBound(Pts) Then Debug.Print("陣列範圍不足") : Exit Sub
                    ctext = StrReverse(txtBinaryData.Text)
                    For ri = 0 To DataBits - 1
                        dataValue = Val(Mid(ctext, ri + 1, 1))
                        Select Case dataValue
                            Case 0
                                ' Each bit is split into two halves: a 0 is high then low, a 1 is
                                ' low then high. CInt rounds half to even, and the Integer loop
                                ' start rounds the same way. So 10 points split 5/5, 5 points
                                ' split 2/3, and 7 points split 4/3.
                                For vi = 0 To CInt(nupdnBitPoint.Value / 2) - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = HiLevel
                                Next vi
                                For vi = nupdnBitPoint.Value / 2 To nupdnBitPoint.Value - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = LoLevel
                                Next vi
                            Case 1
                                For vi = 0 To CInt(nupdnBitPoint.Value / 2) - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = LoLevel
                                Next vi
                                For vi = nupdnBitPoint.Value / 2 To nupdnBitPoint.Value - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = HiLevel
                                Next vi
                        End Select
                    Next ri
                Case "differential manchester"          ' Differential Manchester
                    ' The reference level comes from the sign of the editor's sample at its
                    ' insertion position, as in NRZI.
                    If ActiveForm1.Pts(ActiveForm1.InsertPosition) >= 0 Then
                        HALevel = HiLevel
                    Else
                        HALevel = LoLevel
                    End If
                    If (DataBits - 1) * nupdnBitPoint.Value + (nupdnBitPoint.Value - 1) > UBound(Pts) Then Debug.Print("陣列範圍不足") : Exit Sub
                    ctext = StrReverse(txtBinaryData.Text)
                    For ri = 0 To DataBits - 1
                        dataValue = Val(Mid(ctext, ri + 1, 1))
                        ' A 0 inverts the reference for the first half and restores it for the
                        ' second, so the next bit starts from the same level. A 1 holds the
                        ' reference for the first half and inverts it for the second, so the next
                        ' bit starts from the inverted level.
                        Select Case dataValue
                            Case 0
                                HALevel = -HALevel
                                For vi = 0 To CInt(nupdnBitPoint.Value / 2) - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = HALevel
                                Next vi
                                HALevel = -HALevel
                                For vi = nupdnBitPoint.Value / 2 To nupdnBitPoint.Value - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = HALevel
                                Next vi
                            Case 1
                                For vi = 0 To CInt(nupdnBitPoint.Value / 2) - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = HALevel
                                Next vi
                                HALevel = -HALevel
                                For vi = nupdnBitPoint.Value / 2 To nupdnBitPoint.Value - 1
                                    Pts(ri * nupdnBitPoint.Value + vi) = HALevel
                                Next vi
                        End Select
                    Next ri
                Case "rs232"                                                ' RS232
                    ' The whole frame, TotalDataBits slots of bit points each, must fit in Pts.
                    ' With 1 start, 8 data, 1 parity and 1.5 stop bits at 10 points per bit that
                    ' is 115 samples, last index 114.
                    If (TotalDataBits - 1) * (nupdnBitPoint.Value) + (nupdnBitPoint.Value - 1) > UBound(Pts) Then Debug.Print("陣列範圍不足") : Exit Sub
                    datai = 0
                    dataSum = 0
                    ' Slot 0 is the start bit, at HiLevel.
                    For ri = 0 To nupdnBitPoint.Value - 1                  ' 起始位(H)
                        Pts(datai * nupdnBitPoint.Value + ri) = HiLevel ' H
                    Next ri

                    ctext = StrReverse(txtBinaryData.Text)
                    ' Data bits fill slots 1 to DataBits with the same 0-high, 1-low mapping as
                    ' NRZ-L, and dataSum counts the 1s. After the loop, datai is DataBits + 1, the
                    ' first free slot.
                    For datai = 1 To DataBits                      ' 資料區
                        data1 = Val(Mid(ctext, datai, 1))
                        dataSum = dataSum + data1
                        Select Case data1
                            Case 0
                                v1 = HiLevel
                            Case 1
                                v1 = LoLevel
                        End Select

                        For vi = 0 To nupdnBitPoint.Value - 1                  ' 資料位
                            Pts(datai * nupdnBitPoint.Value + vi) = v1
                        Next vi
                    Next datai
                    ' 奇偶校驗位
                    dataSum = dataSum Mod 2
                    parityData = LCase(Trim(cboParity.Text))
                    Select Case parityData
                        Case "even"
                            Select Case dataSum
                                Case 0
                                    v1 = HiLevel
                                Case 1
                                    v1 = LoLevel
                            End Select
                        Case "odd"
                            Select Case dataSum
                                Case 0
                                    v1 = LoLevel
                                Case 1
                                    v1 = HiLevel
                            End Select
                    End Select
                    ' With no parity, no slot is written and datai stays on the first stop slot;
                    ' otherwise it moves past the parity slot.
                    If LCase(cboParity.Text) <> "none" Then
                        For vi = 0 To nupdnBitPoint.Value - 1                  ' 奇偶校驗位
                            Pts(datai * nupdnBitPoint.Value + vi) = v1
                        Next vi
                        datai = datai + 1
                    End If
                    ' Stop bits fill Val(cboStopBit.Text) times bit points samples at LoLevel. 1.5
                    ' stop bits at 10 points give 15 samples, indices 100 to 114 of the 115-sample
                    ' frame.
                    For i = 0 To Val(cboStopBit.Text) * nupdnBitPoint.Value - 1            ' 停止位(L)
                        If datai * nupdnBitPoint.Value + i > UBound(Pts) Then Debug.Print("")
                        Pts(datai * nupdnBitPoint.Value + i) = LoLevel
                    Next i
            End Select
            If chkDistribution.Visible = True And chkDistribution.Checked = True Then
                ' The bin count is the grid's pixel span plus one, so the bins step roughly one
                ' pixel apart over -DefaultVpp to DefaultVpp.
                ClassNumber = MP.CYtoPix(EditTop - EditHeight) - MP.CYtoPix(EditTop) + 1
                MaxValue = DefaultVpp
                MinValue = -DefaultVpp
                Range = MaxValue - MinValue
                IntervalWidth = Range / ClassNumber
                ' H gets ClassNumber + 1 entries because a sample exactly at MaxValue maps to
                ' index ClassNumber.
                ReDim H(ClassNumber)
                For i = 0 To UBound(H) : H(i) = 0 : Next
                HMax = 0
                For i = 0 To UBound(Pts)
                    ' Assigning to the Integer rounds to the nearest bin, so a value at MinValue
                    ' lands in bin 0.
                    vi = (Pts(i) - MinValue) / IntervalWidth
                    H(vi) = H(vi) + 1
                    If H(vi) > HMax Then HMax = H(vi)
                Next i
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Shows ActiveForm1's sample rate in the title with three decimals, once there is an editor.
    ''' </summary>
    Private Sub dlgWaveformSetting_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' languageOK selects the English title; otherwise the Chinese one is used.
        If mdiMain.languageOK Then
            TitlePrefix = "Waveform Setting (Sample Rate:"
        Else
            TitlePrefix = "波形设置(采样率："
        End If
        If Not (ActiveForm1 Is Nothing) Then Me.Text = TitlePrefix + FormatNumber(ActiveForm1.SampleRate, 3, , , TriState.True) + "Hz)"
    End Sub

    Private Sub picPreviewWave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPreviewWave.Paint
        DrawPreviewGraphic(e.Graphics)
    End Sub

    ''' <summary>
    ''' Arranges the controls for the chosen shape and redraws. For the digital codes it also resets
    ''' the frame fields. lblDuty serves as the label for duty cycle, zero-cross count or damping,
    ''' depending on which spinner is shown.
    ''' </summary>
    Private Sub cboWaveform_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWaveform.SelectedIndexChanged
        ' Defaults that each shape starts from: only DC renames the level label, and only Ramp
        ' shows the symmetry controls again.
        lblOffset.Text = "Level(Lo) :"
        Label7.Visible = False
        SymmNum.Visible = False
        Select Case Trim(LCase(cboWaveform.Text))
            Case "sine", "triangle"
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblDuty.Visible = False
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = False
                nupdnDampFact.Visible = False
                nupdnDuty.Value = Duty
                If mdiMain.languageOK Then
                    lblDuty.Text = "Duty Cycle :"
                Else
                    lblDuty.Text = "占空比："
                End If
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                chkDistribution.Visible = False
                lblPhase.Visible = True
                nupdnPhase.Visible = True
                lblCycle.Visible = True
                nupdnCycle.Visible = True
            Case "square"
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblDuty.Visible = True
                nupdnDuty.Visible = True
                nupdnZeroCross.Visible = False
                nupdnDampFact.Visible = False
                nupdnDuty.Value = Duty
                If mdiMain.languageOK Then
                    lblDuty.Text = "Duty Cycle :"
                Else
                    lblDuty.Text = "占空比："
                End If
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                chkDistribution.Visible = False
                lblPhase.Visible = True
                nupdnPhase.Visible = True
                lblCycle.Visible = True
                nupdnCycle.Visible = True
            Case "sinc"
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblDuty.Visible = True
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = True
                nupdnDampFact.Visible = False
                nupdnZeroCross.Value = ZeroCross
                If mdiMain.languageOK Then
                    lblDuty.Text = "Zero Cross :"
                Else
                    lblDuty.Text = "零交叉："
                End If
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                chkDistribution.Visible = False
                lblPhase.Visible = True
                nupdnPhase.Visible = True
                lblCycle.Visible = True
                nupdnCycle.Visible = True
            Case "exp rise", "exp fall"
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblDuty.Visible = True
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = False
                nupdnDampFact.Visible = True
                nupdnDampFact.Value = DampFact
                If mdiMain.languageOK Then
                    lblDuty.Text = "Damp Fact :"
                Else
                    lblDuty.Text = "倍数："
                End If
                lblDuty.Visible = True
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                chkDistribution.Visible = False
                lblPhase.Visible = True
                nupdnPhase.Visible = True
                lblCycle.Visible = True
                nupdnCycle.Visible = True
            Case "uniform noise"
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblPhase.Visible = False
                nupdnPhase.Visible = False
                lblCycle.Visible = False
                nupdnCycle.Visible = False
                lblDuty.Visible = False
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = False
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                nupdnDampFact.Visible = False
                chkDistribution.Visible = True
            Case "gaussian noise", "rayleigh noise"
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblPhase.Visible = False
                nupdnPhase.Visible = False
                lblCycle.Visible = False
                nupdnCycle.Visible = False
                lblDuty.Visible = False
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = False
                nupdnCF.Visible = True
                lblCF.Visible = True
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                nupdnDampFact.Visible = False
                chkDistribution.Visible = True
                ' Each noise type has its own Cf range, 4 to 5 for Gaussian and 6 to 7 for
                ' Rayleigh. The current value is pulled into the new range.
                If Trim(LCase(cboWaveform.Text)) = "gaussian noise" Then
                    nupdnCF.Maximum = 5
                    nupdnCF.Minimum = 4
                Else
                    nupdnCF.Maximum = 7
                    nupdnCF.Minimum = 6
                End If
                If nupdnCF.Value > nupdnCF.Maximum Then nupdnCF.Value = nupdnCF.Maximum
                If nupdnCF.Value < nupdnCF.Minimum Then nupdnCF.Value = nupdnCF.Minimum
            Case "dc"
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblDuty.Visible = False
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = False
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = False
                nupdnLevelHi.Visible = False
                chkDistribution.Visible = False
                nupdnCycle.Visible = False
                lblCycle.Visible = False
                nupdnPhase.Visible = False
                lblPhase.Visible = False
                lblOffset.Text = "Level :"
            Case "nrz-l", "nrzi", "bipolar-ami", "pseudoternary", "manchester", _
                    "differential manchester"          ' NRZ-L, NRZ-M等數位資料
                grpDigitalSignal.Visible = True
                GroupBox1.Visible = False
                grpRS232.Visible = False
                ' Line codes carry data bits only. Start, parity and stop slots are zeroed, so
                ' TotalDataBits equals DataBits.
                StartBit = 0
                ParityBit = 0
                StopBit = 0
                ' Bit points are cut so that all data bits fit in DefaultPoints samples.
                If CDbl(nupdnBitPoint.Value) * Val(cboBits.Text) > DefaultPoints Then
                    nupdnBitPoint.Value = DefaultPoints / Val(cboBits.Text)
                End If
                TotalDataBits = (StartBit + DataBits + ParityBit) + StopBit
                PointCount = TotalDataBits * CSng(nupdnBitPoint.Value)
            ' For RS232 the frame adds the start, parity and stop slots; DrawGraphic at the end of
            ' this handler recomputes it only while the dialog is shown.
            Case "rs232"                            ' RS232
                grpDigitalSignal.Visible = True
                GroupBox1.Visible = False
                grpRS232.Visible = True
                StartBit = 1
                If Trim(LCase(cboParity.Text)) <> "none" Then
                    ParityBit = 1
                Else
                    ParityBit = 0
                End If
                StopBit = Val(cboStopBit.Text)
                ' The RS232 frame is data + stop + parity + 1 start slots. With 8 data bits, a
                ' parity bit and 2 stop bits that is 12, and bit points are cut to DefaultPoints /
                ' 12 when they would overflow.
                If CDbl(nupdnBitPoint.Value) * (Val(cboBits.Text) + StopBit + ParityBit + 1) > DefaultPoints Then
                    nupdnBitPoint.Value = DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1)
                End If
                TotalDataBits = (StartBit + DataBits + ParityBit) + StopBit
                PointCount = TotalDataBits * CSng(nupdnBitPoint.Value)
            Case "ramp"
                Label7.Visible = True
                SymmNum.Visible = True
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblDuty.Visible = False
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = False
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                chkDistribution.Visible = False
                nupdnDampFact.Visible = False
                lblPhase.Visible = True
                nupdnPhase.Visible = True
                lblCycle.Visible = True
                nupdnCycle.Visible = True
            Case Else
                grpDigitalSignal.Visible = False
                GroupBox1.Visible = True
                lblDuty.Visible = False
                nupdnDuty.Visible = False
                nupdnZeroCross.Visible = False
                nupdnCF.Visible = False
                lblCF.Visible = False
                lblLevel.Visible = True
                nupdnLevelHi.Visible = True
                chkDistribution.Visible = False
        End Select

        Call DrawGraphic()
    End Sub

    ''' <summary>
    ''' Recomputes period and frequency from a new point count.
    ''' </summary>
    Private Sub nupdnPoint_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nupdnPoint.ValueChanged
        ' 採樣率
        If Not (ActiveForm1 Is Nothing) Then
            SampleRate = ActiveForm1.SampleRate
        End If
        Try
            If ChangeFreq = False And ChangePeriod = False Then

                ChangePoint = True
                ChangeFreq = False
                ChangePeriod = False
                ' Writing the capped value re-enters this handler. ChangeFreq and ChangePeriod are
                ' still clear, so the nested call recomputes once with the capped count.
                If CDbl(nupdnPoint.Value) > DefaultPoints Then nupdnPoint.Value = DefaultPoints
                PointCount = nupdnPoint.Value
                Period = PointCount / SampleRate
                nupdnPeriod.Value = Period * 1000000
                Freq = 1 / Period
                nupdnFreq.Value = Freq

                DrawGraphic()

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ChangePoint = False
        End Try

    End Sub

    ''' <summary>
    ''' Takes the period in microseconds and derives the point count and the frequency from it.
    ''' </summary>
    Private Sub nupdnPeriod_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnPeriod.ValueChanged

        Try
            If ChangePoint = False And ChangeFreq = False Then
                ChangePeriod = True
                ChangePoint = False
                ChangeFreq = False
                ' The longest period is DefaultPoints samples, that is DefaultPoints / SampleRate
                ' seconds, times 1,000,000 for microseconds.
                If CDbl(nupdnPeriod.Value) > DefaultPoints / SampleRate * 1000000 Then _
                        nupdnPeriod.Value = DefaultPoints / SampleRate * 1000000

                Period = CDbl(nupdnPeriod.Value) / 1000000
                PointCount = Period * SampleRate
                ' Fewer than 8 points is refused. At 200,000,000 samples per second, 0.035
                ' microseconds gives 7 points, so the spinner is set back to the period of the
                ' current point count.
                If PointCount < 8 Then
                    nupdnPeriod.Value = CDbl(nupdnPoint.Value) / SampleRate * 1000000
                    ' GoTo leaves the Try block, so Finally still clears ChangePeriod.
                    GoTo exit_this
                End If
                nupdnPoint.Value = PointCount
                Freq = 1 / Period
                nupdnFreq.Value = Freq
                nupdnPeriod.Value = Period * 1000000

                DrawGraphic()

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ChangePeriod = False
        End Try
exit_this:
    End Sub

    ''' <summary>
    ''' Takes a frequency in Hz and derives the period and point count from it.
    ''' </summary>
    Private Sub nupdnFreq_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnFreq.ValueChanged
        Try
            If ChangePeriod = False And ChangePoint = False Then
                ChangeFreq = True
                ChangePoint = False
                ChangePeriod = False

                ' The frequency stays between SampleRate / DefaultPoints, where one period fills
                ' DefaultPoints samples, and SampleRate / 10, ten samples per period. At
                ' 200,000,000 samples per second the upper bound is 20,000,000 Hz.
                If CDbl(nupdnFreq.Value) < SampleRate / DefaultPoints Then nupdnFreq.Value = SampleRate / DefaultPoints
                If CDbl(nupdnFreq.Value) > SampleRate / 10 Then nupdnFreq.Value = SampleRate / 10
                Freq = CDbl(nupdnFreq.Value)
                Period = 1 / Freq
                nupdnFreq.Value = Freq
                nupdnPeriod.Value = Period * 1000000
                ' At 100,000 Hz and 200,000,000 samples per second this gives 10 microseconds and
                ' 2000 points.
                PointCount = Period * SampleRate
                nupdnPoint.Value = PointCount

                DrawGraphic()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ChangeFreq = False
        End Try
    End Sub

    ''' <summary>
    ''' Stores the high level and rederives Offset and Vp with the stored VLo, so the low level
    ''' stays as it was.
    ''' </summary>
    Private Sub nupdnLevel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnLevelHi.ValueChanged

        If Me.cboWaveform.Text = "Gaussian Noise" Then
            If nupdnLevelHi.Value > 510 And nupdnLevelLo.Value > 510 Then
                nupdnLevelLo.Value = 510
            End If
            If nupdnLevelLo.Value < -510 And nupdnLevelHi.Value < -510 Then
                nupdnLevelHi.Value = -510
            End If
        End If
        ' When afgselectvalue.selectvalue is 1, the high level is kept within ±511, the same bound
        ' Load applies.
        If afgselectvalue.selectvalue = 1 Then
            If nupdnLevelHi.Value > 511 Then nupdnLevelHi.Value = 511
            If nupdnLevelHi.Value < -511 Then nupdnLevelHi.Value = -511
        End If
        VHi = nupdnLevelHi.Value
        Offset = (VHi + VLo) / 2            ' 偏移量
        Vp = (VHi - VLo) / 2
        DrawGraphic()
    End Sub

    ''' <summary>
    ''' Mirror of the high-level handler for VLo, with the same Gaussian rule and ±511 bound.
    ''' </summary>
    Private Sub nupdnOffset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnLevelLo.ValueChanged
        If Me.cboWaveform.Text = "Gaussian Noise" Then
            If nupdnLevelHi.Value > 510 And nupdnLevelLo.Value > 510 Then
                nupdnLevelLo.Value = 510
            End If
            If nupdnLevelLo.Value < -510 And nupdnLevelHi.Value < -510 Then
                nupdnLevelHi.Value = -510
            End If
        End If
        If afgselectvalue.selectvalue = 1 Then
            If nupdnLevelLo.Value < -511 Then nupdnLevelLo.Value = -511
            If nupdnLevelLo.Value > 511 Then nupdnLevelLo.Value = 511
        End If
        VLo = nupdnLevelLo.Value
        Offset = (VHi + VLo) / 2            ' 偏移量
        Vp = (VHi - VLo) / 2
        DrawGraphic()
    End Sub

    Private Sub nupdnCycle_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnCycle.ValueChanged

        Cycle = nupdnCycle.Value                    ' 週期數
        DrawGraphic()
    End Sub

    Private Sub nupdnPhase_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles nupdnPhase.ValueChanged
        Degree = nupdnPhase.Value                   ' 角度
        DrawGraphic()
    End Sub

    ''' <summary>
    ''' A duty below 0.5 percent is raised to 0.5 once the spinner is validated.
    ''' </summary>
    Private Sub nupdnDuty_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupdnDuty.Validated
        If CDbl(nupdnDuty.Value) < 0.5 Then nupdnDuty.Value = 0.5
    End Sub

    Private Sub nupdnDuty_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnDuty.ValueChanged
        Duty = nupdnDuty.Value                      ' 工作週期
        Call DrawGraphic()
    End Sub

    Private Sub nupdnZeroCross_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupdnZeroCross.ValueChanged
        ZeroCross = nupdnZeroCross.Value            ' sinc零交叉點
        DrawGraphic()
    End Sub

    Private Sub nupdnDampFact_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnDampFact.ValueChanged
        ' Damping is capped at 15. Writing the cap re-enters this handler, which stores 15 before
        ' the outer call continues.
        If nupdnDampFact.Value > 15 Then nupdnDampFact.Value = 15
        DampFact = nupdnDampFact.Value              ' Damprate
        DrawGraphic()
    End Sub

    Private Sub nupdnCF_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupdnCF.ValueChanged
        Cf = nupdnCF.Value
        DrawGraphic()
    End Sub

    Private Sub chkDistribution_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDistribution.CheckedChanged
        DrawGraphic()
    End Sub

    ' ===================================================
    '                     數位信號
    ' ===================================================

    Private Sub nupdnBitPoint_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupdnBitPoint.ValueChanged
        ' 採樣率
        If ChangeDigitalParameter = False And nupdnBitPoint.Value > 0 Or nupdnBitPoint.Value Mod 1 > 0 Then
            ' The guard above reads as (flag clear And points > 0) Or (points fractional), since
            ' And binds more tightly than Or.
            Try
                ChangeDigitalParameter = True
                If Me.cboWaveform.Text = "RS232" Then
                    ' For RS232, bit points are capped so the frame of data + stop + parity + 1
                    ' start slots fits in DefaultPoints; Fix drops the fraction.
                    If CDbl(nupdnBitPoint.Value) > DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1) Then
                        ChangeDigitalParameter = False
                        nupdnBitPoint.Value = Fix(DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1))
                    End If
                Else
                    If CDbl(nupdnBitPoint.Value) > DefaultPoints / Val(cboBits.Text) Then
                        ChangeDigitalParameter = False
                        nupdnBitPoint.Value = DefaultPoints / Val(cboBits.Text)
                    End If
                End If
                ' At least one point per bit.
                If nupdnBitPoint.Value < 1 Then
                    ChangeDigitalParameter = False
                    nupdnBitPoint.Value = 1
                End If
                ' Bit period in microseconds and bit rate follow from points per bit, using
                ' ActiveForm1.SampleRate, so an editor must exist. 10 points at 200,000,000
                ' samples per second are 0.05 microseconds and 20,000,000 bits per second, shown
                ' in cboBaudrate with three decimals and digit grouping.
                nupdnBitPeriod.Value = CDbl(nupdnBitPoint.Value) / ActiveForm1.SampleRate * 1000000
                nupdnBitFreq.Value = CDbl(1 / nupdnBitPeriod.Value) * 1000000

                cboBaudrate.Text = FormatNumber(nupdnBitFreq.Value, 3, , , TriState.True)
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                ChangeDigitalParameter = False
            End Try
        End If
        ' Redraws on every change, even when the guard above skipped the update.
        Call DrawGraphic()
    End Sub

    ''' <summary>
    ''' The bit period in microseconds drives bit points and bit rate. This handler does not redraw;
    ''' the write to nupdnBitPoint redraws through that control's handler when its value changes.
    ''' </summary>
    Private Sub nupdnBitPeriod_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles nupdnBitPeriod.ValueChanged
        ' 採樣率
        If ChangeDigitalParameter = False Then
            Dim bperiod As Single
            Try
                ChangeDigitalParameter = True
                ' bperiod is the number of points per bit implied by the period: 2 microseconds at
                ' 200,000,000 samples per second is 400.
                bperiod = nupdnBitPeriod.Value * ActiveForm1.SampleRate / 1000000
                If Me.cboWaveform.Text = "RS232" Then
                    ' A bit that is too long is cut to the frame limit, and one that is too short
                    ' is raised to one sample period.
                    If bperiod > DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1) Then
                        ChangeDigitalParameter = False
                        nupdnBitPeriod.Value = DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1) * 1000000 / ActiveForm1.SampleRate
                    ElseIf bperiod < 1 Then
                        ChangeDigitalParameter = False
                        nupdnBitPeriod.Value = 1000000 / ActiveForm1.SampleRate
                    End If
                Else
                    If bperiod > DefaultPoints / Val(cboBits.Text) Then
                        ChangeDigitalParameter = False
                        nupdnBitPeriod.Value = DefaultPoints / Val(cboBits.Text) * 1000000 / ActiveForm1.SampleRate
                    ElseIf bperiod < 1 Then
                        ChangeDigitalParameter = False
                        nupdnBitPeriod.Value = 1000000 / ActiveForm1.SampleRate
                    End If
                End If
                nupdnBitPoint.Value = CDbl(nupdnBitPeriod.Value) * ActiveForm1.SampleRate / 1000000
                nupdnBitFreq.Value = CDbl(1 / nupdnBitPeriod.Value) * 1000000

                cboBaudrate.Text = FormatNumber(nupdnBitFreq.Value, 3, , , TriState.True)
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                ChangeDigitalParameter = False
            End Try

        End If
    End Sub

    ''' <summary>
    ''' The bit rate drives bit period and bit points the same way, and the redraw again comes
    ''' through nupdnBitPoint's handler.
    ''' </summary>
    Private Sub nupdnBitFreq_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles nupdnBitFreq.ValueChanged
        ' 採樣率
        If ChangeDigitalParameter = False Then
            Dim bPoint As Single
            Try
                ChangeDigitalParameter = True
                ' bPoint is the number of points per bit implied by the rate: 9600 bits per second
                ' at 200,000,000 samples per second is about 20833.
                bPoint = ActiveForm1.SampleRate / nupdnBitFreq.Value
                If Me.cboWaveform.Text = "RS232" Then
                    If bPoint > DefaultPoints / Val(Val(cboBits.Text) + StopBit + ParityBit + 1) Then
                        ChangeDigitalParameter = False
                        nupdnBitFreq.Value = ActiveForm1.SampleRate / (DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1))
                    End If
                    ' Both bounds are checked in turn. A rate above SampleRate, less than one
                    ' point per bit, is set to SampleRate.
                    If bPoint < 1 Then
                        ChangeDigitalParameter = False
                        nupdnBitFreq.Value = ActiveForm1.SampleRate
                    End If
                Else
                    If bPoint > DefaultPoints / Val(cboBits.Text) Then
                        ChangeDigitalParameter = False
                        nupdnBitFreq.Value = ActiveForm1.SampleRate / (DefaultPoints / Val(cboBits.Text))
                    End If
                    If bPoint < 1 Then
                        ChangeDigitalParameter = False
                        nupdnBitFreq.Value = ActiveForm1.SampleRate
                    End If
                End If
                nupdnBitPeriod.Value = CDbl(1 / nupdnBitFreq.Value) * 1000000
                nupdnBitPoint.Value = CDbl(nupdnBitPeriod.Value) * ActiveForm1.SampleRate / 1000000

                cboBaudrate.Text = FormatNumber(nupdnBitFreq.Value, 3, , , TriState.True)
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                ChangeDigitalParameter = False
            End Try

        End If
    End Sub

    ' ===================================================
    Private Sub cboBaudrate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBaudrate.TextChanged

    End Sub

    Private Sub cboBits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBits.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Normalises the bit count and the binary text together. cboBits is kept to a whole number
    ''' from 4 to 8, and the text is trimmed to its rightmost bitCount characters. Every character
    ''' must be 0 or 1, and short input is left-padded with zeros. Returns False, after a message,
    ''' on any other character.
    ''' </summary>
    Private Function ValidatingBinaryData() As Boolean
        Dim errstr As String
        Dim bitCount As Integer
        Dim i As Integer
        If Val(cboBits.Text) > 8 Then cboBits.Text = 8
        If Val(cboBits.Text) < 4 Then cboBits.Text = 4
        cboBits.Text = CInt(Val(cboBits.Text))
        bitCount = Val(cboBits.Text)
        ' Extra leading digits are dropped: with 4 bits, "101101" becomes "1101".
        txtBinaryData.Text = Microsoft.VisualBasic.Right(Trim(txtBinaryData.Text), bitCount)
        For i = 1 To txtBinaryData.Text.Length
            If Mid(txtBinaryData.Text, i, 1) Like "[0-1]" = False Then
                If mdiMain.languageOK Then
                    errstr = "Please enter a vaild binary data."
                Else
                    errstr = "请键入一个有效的二进制数据。"
                End If
                MsgBox(errstr)
                Return False
            End If
        Next i
        If txtBinaryData.Text.Length < bitCount Then
            ' With 8 bits, "101" becomes "00000101".
            txtBinaryData.Text = StrDup(bitCount - txtBinaryData.Text.Length, "0") + txtBinaryData.Text
        End If
        Return True
    End Function
    Private Sub txtBinaryData_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBinaryData.Validating
        ' Cancelling keeps the focus in the text box until it holds valid binary data.
        If ValidatingBinaryData() = False Then
            e.Cancel = True
        Else
            Call DrawGraphic()
        End If
    End Sub

    ' The bits, parity and stop-bit handlers also take SelectedIndexChanged, since Mono raises no
    ' TextChanged when a drop-down list's selection changes.
    Private Sub cboBits_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBits.TextChanged, cboBits.SelectedIndexChanged
        ' DataBits is taken first so the frame size uses the new count. ValidatingBinaryData may
        ' then rewrite cboBits and the text, which can raise this handler again.
        DataBits = Val(cboBits.Text)
        ValidatingBinaryData()
        TotalDataBits = (StartBit + DataBits + ParityBit) + StopBit
        PointCount = TotalDataBits * CSng(nupdnBitPoint.Value)
        ' Caps bit points with the RS232 frame formula, using the current StopBit and ParityBit.
        ' When both are 0, the cap is DefaultPoints / (data bits + 1).
        If CDbl(nupdnBitPoint.Value) > DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1) Then
            ChangeDigitalParameter = False
            nupdnBitPoint.Value = Fix(DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1))
        End If
        DrawGraphic()
    End Sub
    Private Sub cboParity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParity.TextChanged, cboParity.SelectedIndexChanged
        ' Parity updates only the slot count and the bit point cap here; the redraw comes from
        ' cboParity_SelectedIndexChanged.
        If Trim(LCase(cboParity.Text)) <> "none" Then
            ParityBit = 1
        Else
            ParityBit = 0
        End If
        If CDbl(nupdnBitPoint.Value) > DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1) Then
            ChangeDigitalParameter = False
            nupdnBitPoint.Value = Fix(DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1))
        End If
    End Sub
    Private Sub cboStopBit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStopBit.TextChanged, cboStopBit.SelectedIndexChanged
        ' Only RS232 has stop slots; the other codes keep the StopBit 0 that the shape handler set.
        If Trim(LCase(cboWaveform.Text)) = "rs232" Then StopBit = Val(cboStopBit.Text)
        If CDbl(nupdnBitPoint.Value) > DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1) Then
            ChangeDigitalParameter = False
            nupdnBitPoint.Value = Fix(DefaultPoints / (Val(cboBits.Text) + StopBit + ParityBit + 1))
        End If
    End Sub
    Private Sub txtBinaryData_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBinaryData.TextChanged
        ' Redraws only when the text holds exactly the bit count, so partial typing does not
        ' redraw; shorter text is padded on validation.
        If txtBinaryData.Text.Length = Val(cboBits.Text) Then
            DrawGraphic()
        End If
    End Sub
    Private Sub cboParity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboParity.SelectedIndexChanged
        ' Parity and stop-bit selections redraw here; the TextChanged handlers that also take this
        ' event update the slot counts.
        DrawGraphic()
    End Sub

    Private Sub cboStopBit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStopBit.SelectedIndexChanged
        DrawGraphic()
    End Sub

    Private Sub lblBaudRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBaudRate.Click

    End Sub

    Private Sub picPreviewWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPreviewWave.Click

    End Sub

    Private Sub lblFreq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFreq.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub nupdnPoint_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnPoint.VisibleChanged

    End Sub

    Private Sub SymmNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SymmNum.ValueChanged
        ' Percent to degrees: SymmNum 50 gives Symm 90, and 20 gives 36.
        Symm = SymmNum.Value / 100 * 180
        DrawGraphic()
    End Sub

End Class
