''' <summary>Jobs 1 to 4: start, File > New, the Window menu, and the settings kept at exit.</summary>
Public Class StartTests
    <Fact>
    Public Sub SelectAfgSetsLimitsAndOpensFirstWaveform()
        ' Starts with a length of 2000 points, so the first window's edit width below is 1999, one
        ' less than the length.
        Dim W = StartWith("AFG3000(single)", 2000)
        Run(Sub()
                Assert.Equal(1024 * 1024, DefaultPoints)
                Assert.Equal(32767, DefaultVpp)
                Assert.Equal(200, SampRateMax)
                ' The single-channel model uses an empty channel prefix, while the double-channel
                ' model below expects "SOUR1:".
                Assert.Equal("", SelectChannel)
                Assert.StartsWith("AFG3000(SINGLE) Arbitrary", mdiMain.Text)
                Assert.Equal("Wave Form 1", W.Text)
                Assert.Equal(1999, W.EditWidth)
                Assert.True(mdiMain.MenuStrip1.Enabled)
            End Sub)
        ' The main window is already visible here, so StartWith goes through Select AFG again and
        ' answers its message box with Yes, then uses the default length of 4096.
        StartWith("FGX-2000(double)")
        Run(Sub()
                Assert.Equal(4096, DefaultPoints)
                Assert.Equal(511, DefaultVpp)
                Assert.Equal("SOUR1:", SelectChannel)
                Assert.True(mdiMain.ImportAFGToolStripMenuItem.Enabled)
                Assert.False(mdiMain.GPIBToolStripMenuItem.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub FileNewOpensNextNumberedWindowThroughInitialParameters()
        StartWith("AFG3000(double)")
        ' Press first checks that the button is what lies at its centre on screen, then posts the
        ' click without waiting, because the click opens the Initial parameter dialog; WaitFor
        ' then picks that dialog up.
        Press(Function() mdiMain.NewToolStripButton)
        WaitFor(Function() dlgSampleRate.Visible)
        Run(Sub()
                dlgSampleRate.nupdnHLength.Value = 100
                dlgSampleRate.OK_Button.PerformClick()
                Assert.Equal("Wave Form 2", ActiveForm1.Text)
                ' A length of 100 gives an edit width of 99, the same length-minus-one rule as the
                ' 2000/1999 case in the first test.
                Assert.Equal(99, ActiveForm1.EditWidth)
                Assert.Equal(2, mdiMain.MdiChildren.Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub WindowMenuSwitchesArrangesAndClosesWaveforms()
        StartWith("AFG3000(single)")
        Run(Sub() mdiMain.NewToolStripMenuItem.PerformClick())
        WaitFor(Function() dlgSampleRate.Visible)
        Run(Sub()
                dlgSampleRate.nupdnHLength.Value = 2000
                dlgSampleRate.OK_Button.PerformClick()
            End Sub)
        ' After typing into the status strip, each window brought forward through the Window
        ' menu's list becomes the one that the edits act on.
        TypeInto("GotoCursorToolStripTextBox", "100" & vbCr)
        For Each Name In {"Wave Form 1", "Wave Form 2"}
            Run(Sub()
                    mdiMain.WindowsMenu.ShowDropDown()
                    ' Items are matched by how their text ends, so any prefix the Window menu adds
                    ' before a caption does not matter.
                    mdiMain.WindowsMenu.DropDownItems.Cast(Of ToolStripItem).First(Function(Item) Item.Text.EndsWith(Name)).PerformClick()
                    Assert.Equal(Name, mdiMain.ActiveFormToolStripLabel.Text)
                    Assert.Same(mdiMain.ActiveMdiChild, ActiveForm1)
                End Sub)
        Next
        Run(Sub()
                Dim W = mdiMain.MdiChildren
                mdiMain.TileVerticalToolStripMenuItem.PerformClick()
                ' Tiling vertically places the two windows side by side (same Top, different
                ' Left); tiling horizontally stacks them (same Left, different Top).
                Assert.Equal(W(0).Top, W(1).Top)
                Assert.NotEqual(W(0).Left, W(1).Left)
                mdiMain.TileHorizontalToolStripMenuItem.PerformClick()
                Assert.Equal(W(0).Left, W(1).Left)
                Assert.NotEqual(W(0).Top, W(1).Top)
                mdiMain.CascadeToolStripMenuItem.PerformClick()
                ' Cascade and Arrange Icons are only checked for running without error; Close All
                ' must then leave no child windows.
                mdiMain.ArrangeIconsToolStripMenuItem.PerformClick()
                mdiMain.CloseAllToolStripMenuItem.PerformClick()
                Assert.Empty(mdiMain.MdiChildren)
            End Sub)
    End Sub

    ''' <summary>
    ''' FileFolder is a non-public instance field of mdiMain, so it is read and written through
    ''' reflection.
    ''' </summary>
    Private ReadOnly Folder As Reflection.FieldInfo = GetType(mdiMain).GetField("FileFolder", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    <Fact>
    Public Sub ClosingMainWindowKeepsFolderPortAndInterfaceForNextStart()
        StartWith("AFG3000(single)")
        Run(Sub()
                mdiMain.GPIBToolStripMenuItem.PerformClick()
                AFGCOMPortName = "/dev/ttyS7"
                AFGGPIBDescript = "12"
                Folder.SetValue(mdiMain, IO.Path.GetTempPath())
                mdiMain.Close()
                ' What the program's shutdown does after the main window closes.
                My.Settings.Save()
                ' Reload makes the next start read the values back from the stored settings.
                My.Settings.Reload()
                ' Clearing these globals means the checks after the restart can only pass if the
                ' values were restored from settings.
                AFGCOMPortName = "" : SelectedInterface = "" : AFGGPIBDescript = ""
            End Sub)
        ' The main window was closed above, so StartWith shows it again rather than going through
        ' Select AFG.
        StartWith("AFG3000(single)")
        Run(Sub()
                Assert.Equal("/dev/ttyS7", AFGCOMPortName)
                Assert.Equal("12", AFGGPIBDescript)
                ' The GPIB menu click before closing is what set the interface to "GPIB".
                Assert.Equal("GPIB", SelectedInterface)
                Assert.True(mdiMain.GPIBToolStripMenuItem.Checked)
                Assert.False(mdiMain.USBToolStripMenuItem.Checked)
                Assert.Equal(IO.Path.GetTempPath(), Folder.GetValue(mdiMain))
            End Sub)
    End Sub
End Class
