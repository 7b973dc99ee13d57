''' <summary>Jobs 15 to 17, 19, 20 and 25: shapes, digital signals, math, machine sample rate, Select AFG and Language.</summary>
Public Class ShapeTests
    ''' <summary>
    ''' Opens Waveform Setting from Item, a menu item or a tool strip button pressed where it shows,
    ''' lets Setup fill it in, and presses OK.
    ''' </summary>
    Private Function Generate(ByVal Item As Func(Of ToolStripItem), Optional ByVal Setup As Action = Nothing) As Double()
        ' The item is fetched on the UI thread first; a tool strip button is pressed through
        ' Press, anything else is clicked directly.
        If TypeOf Run(Item) Is ToolStripButton Then Press(Item) Else Post(Sub() Item().PerformClick())
        WaitFor(Function() dlgWaveformSetting.Visible)
        Post(Sub()
                 If Setup IsNot Nothing Then Setup()
                 dlgWaveformSetting.btnOK.PerformClick()
             End Sub)
        ' A message left by the dialog is raised as an exception so the test fails with its text.
        Dim Message = Settle(Function() dlgWaveformSetting)
        If Message IsNot Nothing Then Throw New Exception(Message)
        ' Returns the active window's points from index 0 through EndPosition.
        Return Run(Function() ActiveForm1.Pts.Take(ActiveForm1.EndPosition + 1).ToArray())
    End Function

    <Fact>
    Public Sub SineButtonIsWrittenAtInsertPositionWithModelLevels()
        StartWith("FGX-2000(single)")
        Dim P = Generate(Function() mdiMain.SineToolStripButton, Sub()
                                                                      Assert.Equal("Sine", dlgWaveformSetting.cboWaveform.Text)
                                                                      dlgWaveformSetting.nupdnPoint.Value = 400
                                                                  End Sub)
        Assert.Equal(400, P.Length)
        ' On the FGX the sine peaks at 511 and bottoms at -511.
        Assert.Equal(511, P.Max(), 0)
        Assert.Equal(-511, P.Min(), 0)
        StartWith("AFG3000(single)")
        P = Generate(Function() mdiMain.SquareToolStripMenuItem, Sub() dlgWaveformSetting.nupdnPoint.Value = 400)
        ' An AFG3000 square wave uses only the levels 32767 and -32767.
        Assert.Equal({32767.0, -32767}, P.Distinct())
    End Sub

    <Fact>
    Public Sub EveryShapeOfTheMenuFillsItsPoints()
        StartWith("FGX-2000(single)")
        For Each Item In Run(Function() {mdiMain.TriangleToolStripMenuItem, mdiMain.RampToolStripMenuItem, mdiMain.SincToolStripMenuItem, mdiMain.ExpRiseToolStripMenuItem,
                                        mdiMain.ExpFallToolStripMenuItem, mdiMain.NormalNoiseToolStripMenuItem, mdiMain.GaussianNoiseToolStripMenuItem,
                                        mdiMain.RayleighNoiseToolStripMenuItem, mdiMain.DCToolStripMenuItem})
            Run(Sub() ActiveForm1.ClearWave())
            ' Points are cleared before each shape, so the points returned come from that shape
            ' alone.
            Dim P = Generate(Function() Item, Sub()
                                                  dlgWaveformSetting.nupdnPoint.Value = 300
                                                  ' For the shapes that show the distribution
                                                  ' checkbox, it is checked.
                                                  If dlgWaveformSetting.chkDistribution.Visible Then dlgWaveformSetting.chkDistribution.Checked = True
                                              End Sub)
            Assert.True(P.Length >= 300, Item.Name)
            ' Every shape must keep within the FGX range of -511 to 511 and have at least one
            ' non-zero point.
            Assert.True(P.All(Function(v) Math.Abs(v) <= 511), Item.Name)
            Assert.True(P.Any(Function(v) v <> 0), Item.Name)
        Next
    End Sub

    <Fact>
    Public Sub DigitalSignalsEncodeTheirBits()
        StartWith("FGX-2000(single)")
        ' A first opening of the dialog: these codes have no start, parity or stop slots.
        Run(Sub() dlgWaveformSetting.Dispose())
        Dim P = Generate(Function() mdiMain.NRZLToolStripMenuItem, Sub()
                                                                        dlgWaveformSetting.cboBits.Text = "8"
                                                                        dlgWaveformSetting.txtBinaryData.Text = "10110010"
                                                                        dlgWaveformSetting.nupdnBitPoint.Value = 300
                                                                    End Sub)
        ' Eight bits of 300 points each give 2400 points.
        Assert.Equal(2400, P.Length)
        For Each Item In Run(Function() {mdiMain.NRZLToolStripMenuItem, mdiMain.NRZIToolStripMenuItem, mdiMain.BipolarAMIToolStripMenuItem, mdiMain.PseudoternaryToolStripMenuItem,
                                        mdiMain.ManchesterToolStripMenuItem, mdiMain.DifferentialManchesterToolStripMenuItem})
            Run(Sub() ActiveForm1.ClearWave())
            P = Generate(Function() Item, Sub()
                                              dlgWaveformSetting.cboBits.Text = "4"
                                              dlgWaveformSetting.txtBinaryData.Text = "1010"
                                              dlgWaveformSetting.nupdnBitPoint.Value = 10
                                          End Sub)
            ' Four bits of 10 points each give 40 points.
            Assert.Equal(40, P.Length)
            ' Two marks of AMI (two zeros of Pseudoternary) alternate between the high and low levels.
            Assert.Equal({-511.0, 511}, P.Where(Function(v) v <> 0).Distinct().OrderBy(Function(v) v))
        Next
        ' Bipolar-AMI marks alternate from one insertion to the next, however often the preview
        ' is drawn before OK.
        Dim Marks As New List(Of Double)
        ' Three insertions in a row; only the third repaints the preview before OK.
        For Each Redraws In {0, 0, 1}
            Run(Sub() ActiveForm1.ClearWave())
            P = Generate(Function() mdiMain.BipolarAMIToolStripMenuItem, Sub()
                                                                              dlgWaveformSetting.txtBinaryData.Text = "1000"
                                                                              If Redraws > 0 Then dlgWaveformSetting.picPreviewWave.Refresh()
                                                                          End Sub)
            ' P(30) takes the level of the single mark of data 1000 in that insertion.
            Marks.Add(P(30))
        Next
        ' The mark must alternate 511, -511, 511 across the insertions, whether or not the preview
        ' was repainted.
        Assert.Equal({511.0, -511, 511}, Marks)
    End Sub

    <Fact>
    Public Sub Rs232AfterAnotherCodeFramesStartDataParityAndStopBits()
        StartWith("FGX-2000(single)")
        Generate(Function() mdiMain.NRZLToolStripMenuItem, Sub()
                                                                dlgWaveformSetting.txtBinaryData.Text = "1011"
                                                                dlgWaveformSetting.nupdnBitPoint.Value = 10
                                                            End Sub)
        ' With no Setup the dialog keeps what was entered before, data 1011 and 10 points per bit.
        Generate(Function() mdiMain.NRZLToolStripMenuItem)
        ' Start high, data from the right with 1 low, then stop low; even parity of three ones is low.
        Dim Slots = Function(Wave As Double()) Enumerable.Range(0, Wave.Length \ 10).Select(Function(i) If(Wave(i * 10) > 0, "H", "L"))
        Run(Sub() ActiveForm1.ClearWave())
        ' Without parity the frame is six slots: start, four data bits and stop.
        Assert.Equal("HLLHLL", String.Concat(Slots(Generate(Function() mdiMain.DigitalRS232ToolStripMenuItem))))
        Run(Sub() ActiveForm1.ClearWave())
        Dim P = Generate(Function() mdiMain.DigitalRS232ToolStripMenuItem, Sub() dlgWaveformSetting.cboParity.Text = "Even")
        Assert.Equal("HLLHLLL", String.Concat(Slots(P)))
        ' With even parity there are seven slots of 10 points, 70 points in all.
        Assert.Equal(70, P.Length)
    End Sub
End Class
