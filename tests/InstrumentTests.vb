Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Jobs 18, 19 and 21 to 24: the instrument over RS232/USB and GPIB, against the stand-in that
''' tests/run starts (stubs/Instruments: the AFG at /dev/ttyUSB0 and GPIB address 1, the GDS at
''' /dev/ttyUSB1).
''' </summary>
Public Class InstrumentTests
    ''' <summary>Sends Command to the AFG stand-in on its GPIB side and returns ReplyBytes bytes of the answer.</summary>
    Private Function Afg(ByVal Command As String, Optional ByVal ReplyBytes As Integer = 0) As Byte()
        ' NI4882_PORT picks the local TCP port; when it is unset or empty, 5025 is used.
        Dim Port = Environment.GetEnvironmentVariable("NI4882_PORT")
        Using Client As New TcpClient("127.0.0.1", If(String.IsNullOrEmpty(Port), 5025, CInt(Port)))
            Dim Bus = Client.GetStream()
            ' The first line selects GPIB address 1, then the command follows, and *OPC? is sent
            ' after it so every call gets at least some answer to wait for.
            Dim Text = Encoding.ASCII.GetBytes("GPIB 1" & vbLf & Command & vbCrLf & "*OPC?" & vbCrLf)
            Bus.Write(Text, 0, Text.Length)
            ' VB sizes an array by its upper bound, so this holds ReplyBytes + 3 bytes: the answer
            ' plus three more that come after it.
            Dim Answer(ReplyBytes + 2) As Byte
            Dim Got = 0
            Do While Got < Answer.Length
                ' Read can return fewer bytes than asked, so the loop keeps reading until the
                ' whole buffer is full.
                Got += Bus.Read(Answer, Got, Answer.Length - Got)
            Loop
            ' Only the answer proper is returned; with ReplyBytes 0 the call still waits for the
            ' trailing bytes, so it returns after the command was handled.
            Return Answer.Take(ReplyBytes).ToArray()
        End Using
    End Function

    ''' <summary>The points the AFG stand-in holds from address First on.</summary>
    Private Function Memory(ByVal First As Integer, ByVal Count As Integer) As Double()
        ' Each point comes back as two bytes, so 5000 points ask for 10 000 bytes.
        Dim Bytes = Afg("DATA:READ " & First & "," & Count, 2 * Count)
        ' Point i is the Int16 at byte offset 2 * i, read in BitConverter's machine byte order.
        Return Enumerable.Range(0, Count).Select(Function(i) CDbl(BitConverter.ToInt16(Bytes, 2 * i))).ToArray()
    End Function

    ''' <summary>
    ''' Checks Interface in Setup > Config I/O, and in Options... picks Port (or GPIB address) and
    ''' presses OK; returns the message shown, if any.
    ''' </summary>
    Private Function Choose(ByVal [Interface] As Func(Of ToolStripMenuItem), ByVal Port As String) As String
        ' Interface is a function so the menu item is fetched inside the UI-thread call each time.
        Run(Sub() [Interface]().PerformClick())
        Post(Sub() mdiMain.OptionsToolStripMenuItem.PerformClick())
        WaitFor(Function() dlgOption.Visible)
        Post(Sub()
                 ' A GPIB choice is typed as an address into cboGPIBDescript; RS232 and USB take a
                 ' port name in cboComPort.
                 If [Interface]() Is mdiMain.GPIBToolStripMenuItem Then dlgOption.cboGPIBDescript.Text = Port Else dlgOption.cboComPort.Text = Port
                 dlgOption.OK_Button.PerformClick()
             End Sub)
        ' Settle yields Nothing when no message is shown, which becomes "" so callers can compare
        ' it with a string.
        Dim Message = If(Settle(Function() dlgOption), "")
        WaitFor(Function() Closed(dlgOption))
        Return Message
    End Function

    ''' <summary>Opens File > Sending to AFG on the active window and presses Send.</summary>
    Private Sub Send(Optional ByVal Check As Action = Nothing)
        Post(Sub() mdiMain.SendOutToolStripMenuItem.PerformClick())
        WaitFor(Function() frmSendOutProgress.Visible)
        If Check IsNot Nothing Then Run(Check)
        Post(Sub() frmSendOutProgress.btnSend.PerformClick())
        WaitFor(Function() Closed(frmSendOutProgress))
    End Sub

    <Fact>
    Public Sub OptionsConnectsOnlyToAnAfgOnTheSerialPortsAndGpib()
        StartWith("AFG3000(single)")
        ' The port of the GDS does not answer as an AFG, so USB on it fails to connect.
        Assert.Equal("Connected Error!", Choose(Function() mdiMain.USBToolStripMenuItem, "/dev/ttyUSB1"))
        ' RS232 on the AFG's port connects with no message.
        Assert.Equal("", Choose(Function() mdiMain.RS232ToolStripMenuItem, "/dev/ttyUSB0"))
        Run(Sub()
                ' The failed port must still be offered in the port list.
                Assert.Contains("/dev/ttyUSB1", dlgOption.cboComPort.Items.Cast(Of String))
                Assert.Equal("/dev/ttyUSB0", My.Settings.AFGComPort)
                Assert.True(mdiMain.RS232ToolStripMenuItem.Checked And Not mdiMain.USBToolStripMenuItem.Checked)
            End Sub)
        ' No instrument answers at GPIB address 2, so that choice fails as well.
        Assert.Equal("Connected Error!", Choose(Function() mdiMain.GPIBToolStripMenuItem, "2"))
        ' Opened again, Options shows the saved address; an address that cannot be used is
        ' reported and the dialog stays open.
        Run(Sub() dlgOption.cboGPIBDescript.Text = "5")
        Post(Sub() mdiMain.OptionsToolStripMenuItem.PerformClick())
        WaitFor(Function() dlgOption.Visible AndAlso dlgOption.cboGPIBDescript.Text = "2")
        Post(Sub()
                 ' With no address selected, OK must report a message and leave the dialog open,
                 ' so Cancel closes it.
                 dlgOption.cboGPIBDescript.SelectedIndex = -1
                 dlgOption.OK_Button.PerformClick()
             End Sub)
        Assert.NotEmpty(Reply(DialogResult.OK))
        Run(Sub() dlgOption.Cancel_Button.PerformClick())
        WaitFor(Function() Closed(dlgOption))
        ' Address 1 answers, so this GPIB choice connects with no message.
        Assert.Equal("", Choose(Function() mdiMain.GPIBToolStripMenuItem, "1"))
        ' After a GPIB connection the address list holds 31 entries.
        Run(Sub() Assert.Equal(31, dlgOption.cboGPIBDescript.Items.Count))
    End Sub

    <Fact>
    Public Sub MachineSampleRateSetsTheRateOnTheInstrument()
        Dim W = StartWith("AFG3000(single)")
        ' With no instrument at the address the dialog says so; a rate typed in KSa/s is held to
        ' the model's maximum when the unit becomes MSa/s.
        Choose(Function() mdiMain.GPIBToolStripMenuItem, "2")
        Post(Sub() mdiMain.MachineSampleRateToolStripMenuItem.PerformClick())
        Assert.Equal("Connected Error!", Reply(DialogResult.OK))
        Run(Sub()
                dlgSetDUTSampleRate.cboFreqUnit.Text = "KSa/s"
                dlgSetDUTSampleRate.nupdnSamplerate.Value = 200000
                dlgSetDUTSampleRate.cboFreqUnit.Text = "MSa/s"
                ' 200 000 KSa/s is 200 MSa/s, so switching the unit must hold the value to
                ' SampRateMax.
                Assert.Equal(CDec(SampRateMax), dlgSetDUTSampleRate.nupdnSamplerate.Value)
                dlgSetDUTSampleRate.Cancel_Button.PerformClick()
            End Sub)
        WaitFor(Function() Closed(dlgSetDUTSampleRate))
        ' Under Mono a dialog shown again raises no second Shown, which connects.
        Run(Sub() dlgSetDUTSampleRate.Dispose())
        Choose(Function() mdiMain.GPIBToolStripMenuItem, "1")
        Post(Sub() mdiMain.MachineSampleRateToolStripMenuItem.PerformClick())
        ' The dialog's private AFGIsConnected field is read through reflection so the test waits
        ' until connecting has finished before it sets a rate.
        Dim Connected = GetType(dlgSetDUTSampleRate).GetField("AFGIsConnected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        WaitFor(Function() dlgSetDUTSampleRate.Visible AndAlso CBool(Connected.GetValue(dlgSetDUTSampleRate)))
        Run(Sub()
                ' 2.5 MSa/s must reach the instrument as 2500000, which the rate query returns as
                ' seven ASCII digits.
                dlgSetDUTSampleRate.nupdnSamplerate.Value = 2.5D
                dlgSetDUTSampleRate.OK_Button.PerformClick()
            End Sub)
        WaitFor(Function() Closed(dlgSetDUTSampleRate))
        Assert.Equal("2500000", Encoding.ASCII.GetString(Afg("ARB:RATE?", 7)))
        ' The window's own sample rate follows the rate that was set.
        Run(Sub() Assert.Equal(2500000, W.SampleRate))
    End Sub

    <Fact>
    Public Sub SendingToAnAfg3000WritesBinaryBlocksInSectionsAtTheSelection()
        Dim W = StartWith("AFG3000(single)", 6000)
        ' (i * 37) Mod 60001 - 30000 spreads 5200 values over -30000..30000; i = 1 gives -29963.
        Dim Wave = Enumerable.Range(0, 5200).Select(Function(i) CDbl((i * 37) Mod 60001 - 30000)).ToArray()
        Run(Sub()
                W.InsertPosition = 0
                W.PasteWave(Wave, True)
                ' The selection 100 to 5099 takes both ends, 5000 points, so the send dialog must
                ' default to length 5000 at memory address 100.
                W.SelectStartX = 100 : W.SelectEndX = 5099
            End Sub)
        Choose(Function() mdiMain.USBToolStripMenuItem, "/dev/ttyUSB0")
        Send(Sub()
                 Assert.Equal(5000, frmSendOutProgress.nupSendLength.Value)
                 Assert.Equal(100, frmSendOutProgress.nupSendMemory.Value)
             End Sub)
        ' Reading back addresses 100 to 5099 must return exactly the selected points.
        Assert.Equal(Wave.Skip(100).Take(5000), Memory(100, 5000))
    End Sub

    <Fact>
    Public Sub SendingToAnFgxDoubleWritesTheAsciiListOfTheWholeWave()
        Dim W = StartWith("FGX-2000(double)")
        ' 300 points from -450 up to 447 in steps of 3, all within what the FGX holds.
        Dim Wave = Enumerable.Range(0, 300).Select(Function(i) CDbl(i * 3 - 450)).ToArray()
        Run(Sub()
                W.InsertPosition = 0
                W.PasteWave(Wave, True)
            End Sub)
        Choose(Function() mdiMain.USBToolStripMenuItem, "/dev/ttyUSB0")
        Send()
        ' No selection is made, so the whole wave is expected at addresses 0 to 299.
        Assert.Equal(Wave, Memory(0, 300))
    End Sub

    <Fact>
    Public Sub SendRangeStaysWithinTheFgxMemory()
        Dim W = StartWith("FGX-2000(single)")
        ' Pastes 100 zero points so the send dialog has a wave to work on.
        Run(Sub() W.PasteWave(New Double(99) {}, True))
        Post(Sub() mdiMain.SendOutToolStripMenuItem.PerformClick())
        WaitFor(Function() frmSendOutProgress.Visible)
        Run(Sub()
                frmSendOutProgress.nupSendLength.Value = 5000
                ' The length is held to 4096 points of memory.
                Assert.Equal(4096, frmSendOutProgress.nupSendLength.Value)
                frmSendOutProgress.nupSendLength.Value = 100
                frmSendOutProgress.nupSendStartpoint.Value = 4090
                ' With length 100, a start of 4090 is pulled back to 3996, since 3996 + 100 =
                ' 4096.
                Assert.Equal(3996, frmSendOutProgress.nupSendStartpoint.Value)
                ' Cancel closes the dialog without sending anything.
                frmSendOutProgress.btnCancel.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub SendingOverGpibWritesTheBlockAsynchronously()
        Dim W = StartWith("AFG3000(double)")
        ' 3000 points from 20000 down to -12989 in steps of 11.
        Dim Wave = Enumerable.Range(0, 3000).Select(Function(i) CDbl(20000 - i * 11)).ToArray()
        Run(Sub()
                W.InsertPosition = 0
                W.PasteWave(Wave, True)
                ' Setting a value that the send must replace shows that a GPIB send writes
                ' GPIBmsPerKB.
                My.Settings.GPIBmsPerKB = 12345
            End Sub)
        Choose(Function() mdiMain.GPIBToolStripMenuItem, "1")
        Send()
        Assert.Equal(Wave, Memory(0, 3000))
        Run(Sub() Assert.NotEqual(12345, My.Settings.GPIBmsPerKB))
    End Sub

    <Fact>
    Public Sub ImportReadsTheRangeBackIntoTheActiveWindow()
        Dim W = StartWith("FGX-2000(double)")
        ' Puts 60 values into memory from address 1000 on: 250, 243, and so on, down by 7 each.
        Afg("SOUR1:DATA:DAC VOLATILE,1000," & String.Join(",", Enumerable.Range(0, 60).Select(Function(i) 250 - i * 7)))
        Choose(Function() mdiMain.USBToolStripMenuItem, "/dev/ttyUSB0")
        Post(Sub() mdiMain.ImportAFGToolStripMenuItem.PerformClick())
        WaitFor(Function() frmSendOutProgress.Visible)
        Post(Sub()
                 frmSendOutProgress.nupInsertpoint.Value = 0
                 ' Start 1010 and length 50 take the values with i from 10 to 59, that is 180 down
                 ' to -163.
                 frmSendOutProgress.nupStartpoint.Value = 1010
                 frmSendOutProgress.nupLength.Value = 50
                 frmSendOutProgress.btnImport.PerformClick()
             End Sub)
        WaitFor(Function() Closed(frmSendOutProgress))
        Run(Sub()
                ' Inserted at index 0, the imported values become the first 50 points.
                Assert.Equal(Enumerable.Range(10, 50).Select(Function(i) CDbl(250 - i * 7)), W.Pts.Take(50))
                ' EndPosition 49 is the index of the 50th and last point.
                Assert.Equal(49, W.EndPosition)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResponseWithGdsCapturesTheGeneratorOutputAndInsertsIt()
        Dim W = StartWith("AFG3000(single)")
        ' At 100 kSa/s the scope's 1000 points over ten 1 ms divisions are the first 1000 points.
        Dim Level = Function(i As Integer) i Mod 200 - 100
        ' At 100 000 samples per second the first 1000 points last 10 ms, the ten 1 ms divisions
        ' of the capture.
        Afg("ARB:RATE 100000")
        Afg("DATA:DAC VOLATILE,0," & String.Join(",", Enumerable.Range(0, 1000).Select(Function(i) Math.Round(Level(i) * 327.67))))
        Run(Sub()
                W.InsertPosition = 0
                mdiMain.ResponseWithGDSToolStripMenuItem.PerformClick()
            End Sub)
        WaitFor(Function() frmGDS.Visible)
        Post(Sub()
                 frmGDS.cboPort.Text = "AUTO"
                 ' The connect checkbox's OnClick is raised with the port set to AUTO so the
                 ' application looks for the scope by itself.
                 Raise(frmGDS.chkConnect, "OnClick", EventArgs.Empty)
             End Sub)
        ' Searching the ports and connecting may take long, hence the 60-second wait.
        WaitFor(Function() frmGDS.btnCapture.Enabled And frmGDS.chkConnect.Enabled, 60)
        Post(Sub() frmGDS.btnCapture.PerformClick())
        WaitFor(Function() frmGDS.btnInsert.Enabled And frmGDS.Cursor Is Cursors.Default)
        Run(Sub()
                Assert.Equal("/dev/ttyUSB1", My.Settings.GDSPortName)
                ' The point count is shown with a thousands separator.
                Assert.Equal("1,000", frmGDS.lblGetPts.Text)
                frmGDS.btnInsert.PerformClick()
                ' Activating the waveform window again is what makes Sending to AFG enabled in the
                ' next check.
                W.Activate()
            End Sub)
        Run(Sub()
                Assert.True(mdiMain.SendOutToolStripMenuItem.Enabled)
                frmGDS.Close()
                ' Each captured point is Level / 100 * 32767, so i = 0 gives -32767 and i = 150
                ' gives 16383.5.
                Assert.Equal(Enumerable.Range(0, 1000).Select(Function(i) Level(i) / 100 * 32767), W.Pts.Take(1000))
            End Sub)
    End Sub
End Class
