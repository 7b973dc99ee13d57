''' <summary>Jobs 17, 20 and 25: Math, Select AFG and Language.</summary>
Public Class MathTests
    Private Sub Operate(ByVal Item As ToolStripItem, Optional ByVal Setup As Action = Nothing)
        Post(Sub() Item.PerformClick())
        WaitFor(Function() dlgMath.Visible)
        Run(Sub()
                If Setup IsNot Nothing Then Setup()
                dlgMath.Refresh()
                dlgMath.OK_Button.PerformClick()
            End Sub)
        WaitFor(Function() Not dlgMath.Visible)
    End Sub

    <Fact>
    Public Sub MathOperatesOnSelectionWithMemoryOperandAndExpandsToFit()
        Dim W = StartWith("FGX-2000(single)", 100)
        Run(Sub()
                W.InsertPosition = 0
                W.PasteWave({-10.0, 20, -30, 40}, True)
                W.SelectStartX = 0 : W.SelectEndX = 3 : W.SelectStartY = -100 : W.SelectEndY = 100
                W.RedrawForm()
            End Sub)
        Operate(mdiMain.AbsoluteToolStripMenuItem)
        Run(Sub()
                Assert.Equal({10.0, 20, 30, 40}, W.Pts.Take(4))
                W.SelectStartX = 0 : W.SelectEndX = 3 : W.SelectStartY = -100 : W.SelectEndY = 100
                W.CopyWave()
            End Sub)
        Operate(mdiMain.AddToolStripMenuItem, Sub() dlgMath.btnFormMem.PerformClick())
        Run(Sub()
                Assert.Equal({20.0, 40, 60, 80}, W.Pts.Take(4))
                W.SelectStartX = 0 : W.SelectEndX = 3 : W.SelectStartY = -100 : W.SelectEndY = 100
            End Sub)
        Operate(mdiMain.MirrorToolStripMenuItem)
        Run(Sub()
                Assert.Equal({80.0, 60, 40, 20}, W.Pts.Take(4))
                mdiMain.ExpandToFitToolStripMenuItem.PerformClick()
                Assert.Equal(511, W.Pts(0))
                Assert.Equal(511, W.Pts.Max())
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectAfgAsksThenClosesEveryWaveformAndOffersModels()
        StartWith("AFG3000(double)")
        Post(Sub() mdiMain.SelectAFGToolStripMenuItem.PerformClick())
        Assert.Contains("closing all FORM", Reply(DialogResult.No))
        Run(Sub() Assert.Single(mdiMain.MdiChildren))
        Post(Sub() mdiMain.SelectAFGToolStripMenuItem.PerformClick())
        Reply(DialogResult.Yes)
        WaitFor(Function() dlgSelectAFG.Visible)
        Run(Sub()
                Assert.Empty(mdiMain.MdiChildren)
                Assert.Equal(4, dlgSelectAFG.ComboBox1.Items.Count)
            End Sub)
        StartWith("AFG3000(double)")
        Run(Sub() Assert.Equal(250, SampRateMax))
    End Sub

    <Fact>
    Public Sub LanguageSwitchesCaptionsAndMessages()
        StartWith("AFG3000(single)")
        Run(Sub()
                mdiMain.ChinesesimpleToolStripMenuItem.PerformClick()
                Assert.False(mdiMain.languageOK)
                Assert.Equal("文件(&F)", mdiMain.FileMenu.Text)
                Assert.Equal("网格", dlgGridlines.Text)
                Assert.Equal("发送", frmSendOutProgress.btnSend.Text)
            End Sub)
        Post(Sub() mdiMain.SelectAFGToolStripMenuItem.PerformClick())
        Assert.Contains("切换AFG", Reply(DialogResult.No))
        Run(Sub()
                mdiMain.EnglishToolStripMenuItem.PerformClick()
                Assert.True(mdiMain.languageOK)
                Assert.Equal("File(&F)", mdiMain.FileMenu.Text)
            End Sub)
    End Sub
End Class
