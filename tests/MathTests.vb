''' <summary>Jobs 17, 20 and 25: Math, Select AFG and Language.</summary>
Public Class MathTests
    ''' <summary>
    ''' Opens the Math dialog from Item, lets Setup choose the operand or options, repaints the
    ''' dialog, presses OK and waits until it is closed.
    ''' </summary>
    Private Sub Operate(ByVal Item As ToolStripItem, Optional ByVal Setup As Action = Nothing)
        Post(Sub() Item.PerformClick())
        WaitFor(Function() dlgMath.Visible)
        Run(Sub()
                If Setup IsNot Nothing Then Setup()
                ' Refresh forces a repaint before OK, as happens while a user looks at the dialog.
                dlgMath.Refresh()
                dlgMath.OK_Button.PerformClick()
            End Sub)
        WaitFor(Function() Closed(dlgMath))
    End Sub

    <Fact>
    Public Sub MathOperatesOnSelectionWithMemoryOperandAndExpandsToFit()
        Dim W = StartWith("FGX-2000(single)", 100)
        ' Selects points First to Last over the full height from -100 to 100, and moves the
        ' insertion point to Last.
        Dim SelectRange = Sub(First As Integer, Last As Integer)
                              W.SelectStartX = First : W.SelectEndX = Last : W.SelectStartY = -100 : W.SelectEndY = 100
                              W.InsertPosition = Last
                              W.RedrawForm()
                          End Sub
        Run(Sub()
                W.InsertPosition = 0
                ' Ten points of 100 and then ten of -50.
                W.PasteWave(Enumerable.Repeat(100.0, 10).Concat(Enumerable.Repeat(-50.0, 10)).ToArray(), True)
                SelectRange(5, 14)
            End Sub)
        ' The result replaces the selection; the points outside it stay.
        Operate(mdiMain.AbsoluteToolStripMenuItem)
        Run(Sub()
                ' Abs on points 5 to 14 changes only 10 to 14, from -50 to 50.
                Assert.Equal({100.0, 100, 100, 100, 100, 100, 100, 100, 100, 100, 50, 50, 50, 50, 50, -50, -50, -50, -50, -50}, W.Pts.Take(20))
                SelectRange(0, 1)
                ' Copies points 0 and 1, two points of 100, into memory as the next operand.
                W.CopyWave()
                SelectRange(9, 10)
            End Sub)
        ' Adding memory to points 9 and 10 gives 100 + 100 = 200 and 50 + 100 = 150; points 8, 11
        ' and 12 stay.
        Operate(mdiMain.AddToolStripMenuItem, Sub() dlgMath.btnFromMem.PerformClick())
        Run(Sub()
                Assert.Equal({100.0, 200, 150, 50, 50}, W.Pts.Skip(8).Take(5).ToArray())
                SelectRange(8, 11)
            End Sub)
        ' Mirroring points 8 to 11 turns 100, 200, 150, 50 into 50, 150, 200, 100.
        Operate(mdiMain.MirrorToolStripMenuItem)
        Run(Sub() Assert.Equal({100.0, 50, 150, 200, 100, 50, 50}, W.Pts.Skip(7).Take(7).ToArray()))
        ' A Standard operand, twice: each time the DC level just set in Waveform Setting is the
        ' one shown and subtracted, also when Math repaints as Waveform Setting closes over it.
        For Each Level In {50, 100}
            ' Points 7 and 8 hold 100 and 50 before the first subtraction.
            Run(Sub() SelectRange(7, 8))
            Post(Sub() mdiMain.SubtractToolStripMenuItem.PerformClick())
            WaitFor(Function() dlgMath.Visible)
            Post(Sub() dlgMath.btnFromStd.PerformClick())
            WaitFor(Function() dlgWaveformSetting.Visible)
            Run(Sub()
                    dlgWaveformSetting.cboWaveform.Text = "DC"
                    dlgWaveformSetting.nupdnLevelLo.Value = Level
                    dlgWaveformSetting.btnOK.PerformClick()
                    dlgMath.Refresh()
                End Sub)
            WaitFor(Function() Closed(dlgWaveformSetting))
            Run(Sub()
                    dlgMath.Refresh()
                    ' The Standard operand must be two points of the DC level just set, even after
                    ' the repaints.
                    Assert.Equal({CDbl(Level), Level}, dlgMath.Oper2)
                    dlgMath.OK_Button.PerformClick()
                End Sub)
            WaitFor(Function() Closed(dlgMath))
        Next
        Run(Sub()
                ' Subtracting 50 gives 50 and 0, and subtracting 100 after it gives -50 and -100.
                Assert.Equal({-50.0, -100}, W.Pts.Skip(7).Take(2).ToArray())
                mdiMain.ExpandToFitToolStripMenuItem.PerformClick()
                ' Expand to fit must scale the peak to 511.
                Assert.Equal(511, W.Pts.Max())
                ' A flat wave has no range to expand and stays at 0.
                W.ClearWave()
                W.PasteWave({0.0, 0, 0}, True)
                mdiMain.ExpandToFitToolStripMenuItem.PerformClick()
                Assert.All(W.Pts, Sub(v) Assert.Equal(0, v))
                ' A cut that starts at the last point takes that one point.
                W.PasteWave({10.0, 10, 30, 40}, True)
                ' The selection starts at the last point (40) and runs past the end, so the cut
                ' takes only that point.
                SelectRange(W.EndPosition, W.EndPosition + 5)
                W.CutWave()
                Assert.Single(CopyPts)
                SelectRange(0, 1)
            End Sub)
        ' Resized by Math Size, the one point is added to every sample; Fit Amp turns a flat
        ' result into 0.
        Operate(mdiMain.AddToolStripMenuItem, Sub()
                                                  ' Math Size stretches the one-point memory operand
                                                  ' over the whole selection, so every selected point
                                                  ' gets it added.
                                                  dlgMath.chkMathSize.Checked = True
                                                  dlgMath.btnFromMem.PerformClick()
                                              End Sub)
        Run(Sub()
                ' Points 0 and 1 held 10, so both become 10 plus the cut point.
                Assert.Equal({10 + CopyPts(0), 10 + CopyPts(0)}, W.Pts.Take(2))
                SelectRange(0, 1)
            End Sub)
        ' Abs with Fit Amp on the two equal points must give 0 and 0.
        Operate(mdiMain.AbsoluteToolStripMenuItem, Sub() dlgMath.chkFitAmp.Checked = True)
        Run(Sub() Assert.Equal({0.0, 0}, W.Pts.Take(2)))
    End Sub

    <Fact>
    Public Sub SelectAfgAsksThenClosesEveryWaveformAndOffersModels()
        StartWith("AFG3000(double)")
        Post(Sub() mdiMain.SelectAFGToolStripMenuItem.PerformClick())
        ' Answering No to the warning about closing all forms keeps the one waveform window.
        Assert.Contains("closing all FORM", Reply(DialogResult.No))
        Run(Sub() Assert.Single(mdiMain.MdiChildren))
        Post(Sub() mdiMain.SelectAFGToolStripMenuItem.PerformClick())
        Reply(DialogResult.Yes)
        WaitFor(Function() dlgSelectAFG.Visible)
        Run(Sub()
                Assert.Empty(mdiMain.MdiChildren)
                ' After Yes every window is closed and the dialog offers four models.
                Assert.Equal(4, dlgSelectAFG.ComboBox1.Items.Count)
            End Sub)
        StartWith("AFG3000(double)")
        ' The AFG3000 model just chosen sets SampRateMax to 250.
        Run(Sub() Assert.Equal(250, SampRateMax))
    End Sub

    <Fact>
    Public Sub LanguageSwitchesCaptionsAndMessages()
        StartWith("AFG3000(single)")
        Run(Sub()
                mdiMain.ChineseSimplifiedToolStripMenuItem.PerformClick()
                ' Switching to Chinese sets languageOK to False and changes captions of the main
                ' menu and of other forms.
                Assert.False(mdiMain.languageOK)
                Assert.Equal("文件(&F)", mdiMain.FileMenu.Text)
                Assert.Equal("网格", dlgGridlines.Text)
                Assert.Equal("发送", frmSendOutProgress.btnSend.Text)
            End Sub)
        Post(Sub() mdiMain.SelectAFGToolStripMenuItem.PerformClick())
        ' The Select AFG warning is now shown in Chinese.
        Assert.Contains("切换AFG", Reply(DialogResult.No))
        Run(Sub()
                mdiMain.EnglishToolStripMenuItem.PerformClick()
                ' Switching back to English sets languageOK to True again.
                Assert.True(mdiMain.languageOK)
                Assert.Equal("File(&F)", mdiMain.FileMenu.Text)
            End Sub)
    End Sub
End Class
