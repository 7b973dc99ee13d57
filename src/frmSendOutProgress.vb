' Sends a chosen range of the active waveform's points to an arbitrary function generator, or
' reads a range of points back from it, while showing progress bars and estimates of the time
' left. Load sets up the panel for the current direction and creates a serial AFG object. The Send
' button then picks one of two senders by SelectChannel: a binary block writer when it is empty,
' and a comma-separated text writer when it holds a channel prefix. Both senders connect in up to
' five attempts, cut the range into SectionLength-point sections, and then count CountDown down
' once per second. The Interrupt, Wait and import Cancel controls change the shared InterruptSend,
' CountDown and ImCancel values, which the loops check between their DoEvents calls.
Option Compare Text
Option Explicit On
#Const DEBUG = 1 'True

Imports System
Imports System.Text
Imports System.Threading.Thread
Imports System.Runtime.InteropServices

Public Class frmSendOutProgress

    ''' <summary>
    ''' Points in the current send, StopPoint - StartPoint + 1. It sets how many sections are sent
    ''' and is the base for the text sender's progress.
    ''' </summary>
    Dim WaveLength As Long
    ''' <summary>
    ''' Points per DATA:DAC command. The device memory address of each section moves on by this many
    ''' points.
    ''' </summary>
    Dim SectionLength As Long = 4096
    ''' <summary>
    ''' Seconds still to wait after the last section. The send loops take one off per second,
    ''' Interrupt sets it to 0, and each click on lblWait adds CountInitVal.
    ''' </summary>
    Dim CountDown As Long = 1
    ''' <summary>
    ''' Length in seconds of the post-send wait. The senders and the reader set it to 1 before they
    ''' use it.
    ''' </summary>
    Dim CountInitVal As Integer = 10
    Public s As String   'call variable
    ''' <summary>
    ''' The whole binary command for one section: the ASCII header, then two bytes per point, then
    ''' CR and LF. SendCMD_Bin_Asynchronous also reads this field for its size.
    ''' </summary>
    Dim cmdByte() As Byte
    Dim ThisTimePoints As Integer
    Dim ThisTimePointBytes As Integer
    Dim RemainPoints As Integer
    Dim CharArray() As Char
    Dim PByte() As Byte
    Dim cmdHead As String
    ''' <summary>
    ''' Length of the ASCII header, which is also the index where the point bytes begin in cmdByte.
    ''' </summary>
    Dim cmdHeadLen As Integer
    Dim cmdTail As String = vbCrLf

    ''' <summary>
    ''' Set by OnWriteComplete and polled by SendCMD_Bin_Asynchronous to learn when the asynchronous
    ''' write has ended.
    ''' </summary>
    Private WriteCompleted As Boolean

    ''' <summary>
    ''' Handle of the pending asynchronous write, kept so that an interrupt can terminate it.
    ''' </summary>
    Private asyncHandle As System.IAsyncResult
    ''' <summary>
    ''' Milliseconds per 1000 bytes, measured on the last GPIB transfer. It is loaded from and saved
    ''' back to My.Settings.GPIBmsPerKB around each section.
    ''' </summary>
    Dim SpendPerKB As Double
    Dim ImportStart As Long
    Dim ImportLength As Long
    ''' <summary>
    ''' Set by the import Cancel button. The outer and inner read loops stop on it, and the read
    ''' data is then thrown away.
    ''' </summary>
    Dim ImCancel As Boolean = False

    ''' <summary>
    ''' Declared with no type, so it is an Object whose members are bound at run time. This lets it
    ''' hold either an AFGCOM or an AFGGPIB instance.
    ''' </summary>
    Dim AFG

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only sets flags. The binary send loop and the asynchronous wait stop on InterruptSend, and a
    ''' zero CountDown skips the wait after sending.
    ''' </summary>
    Private Sub btnInterrupt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInterrupt.Click

        InterruptSend = True
        CountDown = 0
        Me.DialogResult = DialogResult.Abort
    End Sub

    ''' <summary>
    ''' Releases the instrument connection whenever the form closes, whichever path opened it.
    ''' </summary>
    Private Sub frmSendOutProgress_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        If Not IsNothing(AFG) Then
            AFG.disconnect()
            AFG = Nothing
        End If

    End Sub

    ''' <summary>
    ''' The combo text carries group separators from the "###,###" format, and NumberStyles.Any
    ''' accepts them, so "10,000" is saved as 10000. Text that cannot be parsed is ignored, and the
    ''' earlier setting is kept.
    ''' </summary>
    Private Sub frmSendOutProgress_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            My.Settings.SendSectionLength = Long.Parse(cboSectionLength.Text, Globalization.NumberStyles.Any)
        Catch ev As Exception

        End Try
    End Sub

    Private Sub frmSendOutProgress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    ''' <summary>
    ''' Prepares the form for the direction given by isSendOut. It shows the channel combos when
    ''' SelectChannel holds a prefix, fills the section-length choices and creates the serial AFG
    ''' object that the text sender and the reader use.
    ''' </summary>
    Private Sub frmSendOutProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim InterfaceName As String = ""

        Dim ImportSendText As String
        Dim ImportReadText As String

        Cursor = Cursors.Default

        If SelectChannel = "" Then
            Label8.Visible = False
            lblWait.Visible = False

            ComboBox1.Visible = False
            ComboBox2.Visible = False
        Else
            Label8.Visible = True
            lblWait.Visible = True

            ComboBox1.Visible = True
            ComboBox2.Visible = True
        End If


        ' Any interface value other than GPIB is shown as RS232/USB. Under Option Compare Text the
        ' match ignores case.
        Select Case UCase(SelectedInterface)
            Case "GPIB"
                InterfaceName = "GPIB"
            Case Else
                InterfaceName = "RS232/USB"
        End Select


        If mdiMain.languageOK Then
            ImportSendText = "Send waveform to Instrument (Interface:"
            ImportReadText = "Read waveform data from Instrument (Interface:"
        Else
            ImportSendText = "发送波形到AFG (接口:"
            ImportReadText = "从AFG读取波形参数 (接口:"
        End If


        If isSendOut = True Then
            panelSend.Visible = True
            panelImport.Visible = False
            Me.Text = ImportSendText & InterfaceName & ")"
            ' The range and memory address that the File menu chose for this send. The length and
            ' start of an earlier send are cleared first, since their handlers keep the sum within
            ' DefaultPoints, which a model change may have lowered.
            nupSendLength.Value = nupSendLength.Minimum
            nupSendStartpoint.Value = 0
            nupSendLength.Value = SendOutWaveStopPoint - SendOutWaveStartPoint + 1
            nupSendStartpoint.Value = SendOutWaveStartPoint
            nupSendMemory.Value = SendToMemoryAddress

        Else
            panelSend.Visible = False
            panelImport.Visible = True
            Me.Text = ImportReadText & InterfaceName & ")"
        End If

        btnCancel.Enabled = True
        btnSend.Enabled = True

        ' Adds 1,000, 10,000, 100,000 and 1,000,000, and stops once u reaches 10,000,000.
        Dim u As Long = 1000
        cboSectionLength.Items.Clear()
        Do While u <= 1000000
            cboSectionLength.Items.Add(Format$(u, "###,###"))
            u = u * 10
        Loop

        ' DefaultPoints is added as the last choice, even when it equals one of the powers of ten
        ' above.
        cboSectionLength.Items.Add(Format$(DefaultPoints, "###,###"))

        cboSectionLength.Text = Format$(My.Settings.SendSectionLength, "###,###")


        ' Both the text sender and ReadWaveFromAFG use this object without making one of their
        ' own. SendWaveTo3000AFG_USB_SingleTime replaces it with a new object for the chosen
        ' interface.
        AFG = New AFGCOM
        AFG.PortName = Globals.AFGCOMPortName

        lblProgressMsg.Text = ""
        lblReadProgress.Text = ""
        ProgressBar1.Value = ProgressBar1.Minimum
        ProgressBar2.Value = ProgressBar2.Minimum
    End Sub

    ''' <summary>
    ''' Copies the chosen range back into the shared globals, checks it for one device setting,
    ''' sends it with the sender that matches SelectChannel, and then closes the form with OK.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        Dim starttime = timeGetTime()

        SendOutWaveStartPoint = Convert.ToInt64(nupSendStartpoint.Value)
        ' The stop point is inclusive. For example, start 100 and length 1000 give stop 1099.
        SendOutWaveStopPoint = Convert.ToInt64(nupSendLength.Value + nupSendStartpoint.Value - 1)
        SendToMemoryAddress = Convert.ToInt64(nupSendMemory.Value)
        ' The range limits are enforced only when afgselectvalue.selectvalue is 1. For example,
        ' start 4000 and length 200 give stop 4199, which is over 4096, so a message appears and
        ' the sub returns while the buttons stay enabled.
        Select Case afgselectvalue.selectvalue
            Case Is = 1
                If SendOutWaveStartPoint > 4094 Or SendOutWaveStartPoint < 0 Then

                    If mdiMain.languageOK Then
                        MsgBox("Start point for 0 to 4095!")
                    Else
                        MsgBox("起始点范围 0-4095!")
                    End If

                    Exit Sub
                End If

                If SendOutWaveStopPoint > 4096 Then

                    If mdiMain.languageOK Then
                        MsgBox("Wave length for 1 to 4096!")
                    Else
                        MsgBox("波长范围1-4096!")
                    End If

                    Exit Sub
                End If
            Case Else

        End Select

        btnCancel.Enabled = False
        btnSend.Enabled = False
        ' Both senders overwrite CountDown with CountInitVal before their wait, so this value
        ' lasts only until a sender reaches that point.
        CountDown = 600
        ' An empty SelectChannel picks the binary block sender. A "SOUR1:" or "SOUR2:" prefix
        ' picks the text sender, which puts that prefix in front of each command.
        Select Case SelectChannel
            Case Is = ""
                SendWaveTo3000AFG_USB_SingleTime(ActiveForm1.Pts, SendOutWaveStartPoint, SendOutWaveStopPoint, SendToMemoryAddress)
            Case Else

                SendWaveToAFG_USB_SingleTime(ActiveForm1.Pts, SendOutWaveStartPoint, SendOutWaveStopPoint, SendToMemoryAddress)
        End Select

        btnSend.Enabled = True

        ' Lets pending paint and click messages run before the dialog result is set and the form
        ' closes.
        Windows.Forms.Application.DoEvents()
        Me.DialogResult = DialogResult.OK

        Debug.Print("Spent time on sending wave = " & (timeGetTime - starttime) / 1000 & "seconds")
        Me.Close()

    End Sub
    ''' <summary>
    ''' Binary sender. It makes a new interface object for each connection attempt, then sends each
    ''' section as a DATA:DAC command with a definite-length binary block of 16-bit points, over
    ''' serial packets or an asynchronous GPIB write, and waits CountDown seconds before
    ''' disconnecting.
    ''' </summary>
    Public Sub SendWaveTo3000AFG_USB_SingleTime(ByRef WaveData() As Double, ByVal StartPoint As Long, ByVal StopPoint As Long, Optional ByVal StartMemoryAddress As Long = 0)
        Dim ConnectOK As Boolean
        Dim msg As String
        Dim currentCursor = Me.Cursor
        Dim k As Long
        Dim i As Long
        Dim j As Long
        Dim cmdStr As StringBuilder
        Dim CommandString1 As String = ""
        Dim TotalPoints As Long = 0

        ConnectOK = False
        WaveLength = StopPoint - StartPoint + 1
        Try
            Dim starttime As Long
            Dim msg3 As String
            Dim actionBar As Long
            Dim SendTimeSpend As Integer
            Dim SendTimeSpend1 As Integer
            Dim BytesSent As Integer
            Dim BytesPerPacket As Integer
            Dim Progress As Double
            InterruptSend = False
            ' The cursor in use at entry is restored by the Finally block, which runs on each Exit
            ' Sub inside the Try as well.
            currentCursor = Me.Cursor
            Me.Cursor = Cursors.WaitCursor

            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = 100

            If mdiMain.languageOK Then
                msg3 = "Sending Progress"
            Else
                msg3 = "传输进度"
            End If

            Text = msg3
            lblProgressMsg.Text = ""
            Windows.Forms.Application.DoEvents()

            i = 0
            ' There are up to 5 attempts, with a 100 ms pause after an exception.
            Do Until ConnectOK Or i >= 5
                Try
                    ' Under Option Compare Text the "GPIB" case also matches other letter cases.
                    ' Each attempt builds a fresh object, so an attempt that threw and was
                    ' disposed does not carry over.
                    Select Case SelectedInterface
                        Case "GPIB"
                            AFG = New AFGGPIB
                            AFG.primaryaddress = Globals.AFGGPIBDescript
                            CountInitVal = 1

                        Case Else

                            AFG = New AFGCOM
                            AFG.PortName = Globals.AFGCOMPortName

                            CountInitVal = 1

                    End Select


                    If AFG.connect Then
                        ConnectOK = True
                    Else
                        ConnectOK = False
                        i = i + 1
                    End If
                Catch ex As Exception
                    ConnectOK = False
                    AFG.Dispose()
                    Delay(100)
                    i = i + 1
                End Try
            Loop

            ' This start time is used only by the Debug.Print timing below.
            starttime = timeGetTime()

            If ConnectOK Then

                i = 0
                ' The division is floating point, so the loop runs once for each started section.
                ' For 10000 points in 4096-point sections, 10000/4096 ≈ 2.44, so i runs 0, 1, 2
                ' and sends 4096, 4096 and 1808 points. For exactly 8192 points, i = 2 still
                ' enters, finds RemainPoints = 0 and exits.
                Do Until i > WaveLength / SectionLength
                    RemainPoints = StopPoint - StartPoint + 1 - i * SectionLength
                    If RemainPoints <= 0 Then Exit Do
                    If RemainPoints > SectionLength Then
                        ThisTimePoints = SectionLength
                    Else
                        ThisTimePoints = RemainPoints
                    End If
                    ThisTimePointBytes = ThisTimePoints * 2

                    cmdStr = New StringBuilder
                    ' + binds tighter than &, so the section address is summed before it is joined
                    ' to the text. With StartMemoryAddress 0, section 1 is written at 4096.
                    cmdStr.Append(SelectChannel & "DATA:DAC VOLATILE," & StartMemoryAddress + i * SectionLength)
                    ' IEEE 488.2 definite-length block: "#", the digit count of the byte count,
                    ' then the byte count. For example, 4096 points are 8192 bytes, which gives
                    ' "#48192".
                    cmdStr.Append(",#")
                    cmdStr.Append(Len(ThisTimePointBytes.ToString))
                    cmdStr.Append(ThisTimePointBytes)

                    CommandString1 = cmdStr.ToString
                    CharArray = CommandString1.ToCharArray
                    cmdHeadLen = CommandString1.Length

                    ' The upper bound is bytes + header + 1, so the array is two longer than
                    ' header plus data, which leaves room for CR and LF. A 30-character header
                    ' with 8192 data bytes makes 8224 bytes.
                    ReDim cmdByte(ThisTimePointBytes + cmdHeadLen + 1) ' 1 for \r,  1 for \n
                    For j = 0 To CharArray.GetUpperBound(0)
                        ' The header is plain ASCII, so each character becomes exactly one byte.
                        cmdByte(j) = Asc(CharArray(j))
                    Next

                    ' Copying stops at the end of the source array or at StopPoint. Any bytes not
                    ' filled stay zero.
                    k = UBound(WaveData)

                    For j = 0 To ThisTimePoints - 1
                        Dim CurrentAccessPoint As Long

                        CurrentAccessPoint = StartPoint + j + i * SectionLength
                        If CurrentAccessPoint > k Or CurrentAccessPoint > StopPoint Then Exit For
                        ' CShort rounds to the nearest whole number, with halves going to even. It
                        ' throws OverflowException outside -32768..32767, and the outer Catch
                        ' reports it. GetBytes uses the machine byte order, which puts the low
                        ' byte first on little-endian hosts.
                        PByte = BitConverter.GetBytes(CShort(WaveData(CurrentAccessPoint)))
                        cmdByte(cmdHeadLen + j * 2) = PByte(0)
                        cmdByte(cmdHeadLen + j * 2 + 1) = PByte(1)
                    Next
                    cmdByte(UBound(cmdByte) - 1) = 13  'ASCII code for \r
                    cmdByte(UBound(cmdByte)) = 10  'Asci code for \n

                    Debug.Print("Spent time on build array (bytes:" & TotalPoints & ", Points:" & WaveLength & ") => " & (timeGetTime - starttime) / 1000 & "Seconds")

                    ' After the For loop, j is one past the last copied index, or 0 if the first
                    ' point was already out of range. A section with no copied points is not sent.
                    If j > 0 Then

                        Select Case SelectedInterface
                            Case "RS232", "USB"
                                'Send waveform to AFG

                                BytesSent = 0
                                BytesPerPacket = 4000
                                Progress = 0

                                ' Packet size by total command length: 4000 bytes under 4000,
                                ' 10000 under 200000, 20000 under 2000000, and 4000 again at or
                                ' above that. An 8224-byte section goes in one 10000-byte packet.
                                Select Case cmdByte.Length
                                    Case Is < 4000
                                    Case Is < 200000
                                        BytesPerPacket = 10000
                                    Case Is < 2000000
                                        BytesPerPacket = 20000
                                End Select

                                SendTimeSpend = 10000
                                actionBar = timeGetTime()

                                Do While BytesSent < cmdByte.Length And Not InterruptSend

                                    ' Trims the last packet to what is left. For example, 30500
                                    ' bytes in 10000-byte packets are written as 10000, 10000,
                                    ' 10000 and 500.
                                    If BytesSent + BytesPerPacket >= cmdByte.Length Then
                                        BytesPerPacket = cmdByte.Length - BytesSent
                                    End If

                                    AFG.Write(cmdByte, BytesSent, BytesPerPacket)

                                    BytesSent = BytesSent + BytesPerPacket
                                    ' The bar shows this section's bytes only, so it fills again
                                    ' from zero for each section.
                                    Progress = (BytesSent * 100) / (cmdByte.Length)

                                    If Progress > ProgressBar1.Maximum Then Progress = ProgressBar1.Maximum
                                    ProgressBar1.Value = Progress

                                    ' Remaining seconds = elapsed ms / percent × percent left /
                                    ' 1000 + 1. For example, 2000 ms at 25% gives
                                    ' 2000/25×75/1000+1 = 7. Only a smaller value replaces
                                    ' SendTimeSpend, so the estimate never rises within a section.
                                    SendTimeSpend1 = ((timeGetTime - actionBar) / Progress) * (100 - Progress) / 1000 + 1
                                    If SendTimeSpend > SendTimeSpend1 Then
                                        SendTimeSpend = SendTimeSpend1
                                    End If

                                    If mdiMain.languageOK Then
                                        msg = "Evaluating remaining : "
                                    Else
                                        msg = "预计剩余时间为："
                                    End If

                                    lblProgressMsg.Text = msg & SendTimeSpend & " Sec."
                                    ' Lets an Interrupt click run during the transfer. The loop
                                    ' then stops at its next check of InterruptSend.
                                    Windows.Forms.Application.DoEvents()
                                Loop

                            Case "GPIB"
                                ' The saved speed seeds the progress estimate. The asynchronous
                                ' write replaces it with the measured speed, and that value is
                                ' saved again for the next section or send.
                                SpendPerKB = My.Settings.GPIBmsPerKB
                                SendCMD_Bin_Asynchronous(cmdByte)
                                My.Settings.GPIBmsPerKB = SpendPerKB
                            ' For any other interface value the message appears once per section,
                            ' and no data is written.
                            Case Else
                                If mdiMain.languageOK Then
                                    msg = "Invalid interface !"
                                Else
                                    msg = "无效的界面！"
                                End If

                                MsgBox(msg)

                        End Select

                    End If


                    TotalPoints = TotalPoints + ThisTimePoints

                    i = i + 1
                Loop

                ' Waits CountInitVal seconds, one second per pass. Clicks on lblWait or Interrupt
                ' change CountDown if they are handled during this wait.
                CountDown = CountInitVal

                Do While CountDown > 0
                    AFG.Delay(1000)
                    CountDown -= 1
                Loop

                AFG.Disconnect()

                ProgressBar1.Value = ProgressBar1.Maximum

                ' This closing text is always in English.
                lblProgressMsg.Text = "Evaluating remaining : " & 0 & " Sec."
                Windows.Forms.Application.DoEvents()

            Else

                If mdiMain.languageOK Then
                    msg = "Failed to connect to arbitrary function generator."
                Else
                    msg = "连接任意函数发生器失败."
                End If

                MsgBox(msg, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If

            Exit Sub
        Catch ex As Exception

            ' Any exception, including an out-of-range point in CShort, is shown with its full
            ' text. FormClosed still disconnects AFG later.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Error")
            Exit Sub
        Finally
            Me.Cursor = currentCursor
        End Try

    End Sub
    ''' <summary>
    ''' Text sender. It reuses the AFG object made in Load and sends each section as one DATA:DAC
    ''' command whose point values are written out as comma-separated decimals, with a 200 ms pause
    ''' after each section.
    ''' </summary>
    Public Sub SendWaveToAFG_USB_SingleTime(ByRef WaveData() As Double, ByVal StartPoint As Long, ByVal StopPoint As Long, Optional ByVal StartMemoryAddress As Long = 0)
        Dim ConnectOK As Boolean
        Dim msg As String
        Dim currentCursor = Me.Cursor
        Dim i As Long
        Dim j As Long
        Dim TotalPoints As Long = 0
        Dim sdata As String = ""
        Dim Progress As Double = 0

        ConnectOK = False
        WaveLength = StopPoint - StartPoint + 1
        Try
            Dim starttime As Long
            Dim msg3 As String
            Dim SectionIndex As Long

            InterruptSend = False
            currentCursor = Me.Cursor
            Me.Cursor = Cursors.WaitCursor

            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = 100

            If mdiMain.languageOK Then
                msg3 = "Sending Progress"
            Else
                msg3 = "传输进度"
            End If

            Text = msg3
            lblProgressMsg.Text = ""
            Windows.Forms.Application.DoEvents()

            i = 0
            ' Same five-attempt connect loop as the binary sender, but it works on the current AFG
            ' object instead of making one per interface.
            Do Until ConnectOK Or i >= 5
                Try

                    CountInitVal = 1
                    If AFG.connect Then
                        ConnectOK = True
                    Else
                        ConnectOK = False
                        i = i + 1
                    End If
                Catch ex As Exception
                    ConnectOK = False
                    AFG.Dispose()
                    ' The next attempt takes a new port object, as Load makes it.
                    AFG = New AFGCOM
                    AFG.PortName = Globals.AFGCOMPortName
                    Delay(100)
                    i = i + 1
                End Try
            Loop

            starttime = timeGetTime()

            If ConnectOK Then

                SectionIndex = 0
                ' Same section arithmetic as the binary sender. For 10000 points and 4096-point
                ' sections it sends 4096, 4096 and 1808 points.
                Do Until SectionIndex > WaveLength / SectionLength
                    RemainPoints = StopPoint - StartPoint + 1 - SectionIndex * SectionLength
                    If RemainPoints <= 0 Then Exit Do
                    If RemainPoints > SectionLength Then
                        ThisTimePoints = SectionLength
                    Else
                        ThisTimePoints = RemainPoints
                    End If

                    sdata = ""
                    ' Fix truncates toward zero, so -3.7 becomes -3. Str$ gives a non-negative
                    ' number a leading space, so the list reads like ", 12,-3".
                    For j = 0 To ThisTimePoints - 1
                        Dim CurrentPoint As Long
                        CurrentPoint = StartPoint + j + SectionIndex * SectionLength
                        sdata = sdata & "," & Str$(Fix(WaveData(CurrentPoint)))

                    Next

                    ' The section address is summed before it is joined, as in the binary sender.
                    ' SendCMD receives vbCrLf as the terminator.
                    AFG.SendCMD(SelectChannel & "DATA:DAC VOLATILE," & StartMemoryAddress + SectionIndex * SectionLength & sdata, vbCrLf)
                    AFG.delay(200)
                    ' Progress adds up over the whole wave rather than per section. For 10000
                    ' points the values go 40.96, 81.92, 100.
                    Progress = Progress + ((ThisTimePoints) / WaveLength) * 100

                    If Progress > ProgressBar1.Maximum Then Progress = ProgressBar1.Maximum
                    ProgressBar1.Value = Progress

                    TotalPoints = TotalPoints + ThisTimePoints

                    SectionIndex = SectionIndex + 1
                Loop

                ' The wait ends without a disconnect here. The connection stays open until
                ' FormClosed disconnects AFG.
                CountDown = CountInitVal

                Do While CountDown > 0
                    AFG.Delay(1000)
                    CountDown -= 1
                Loop

                ProgressBar1.Value = ProgressBar1.Maximum

                lblProgressMsg.Text = "Evaluating remaining : " & 0 & " Sec."
                Windows.Forms.Application.DoEvents()

            Else

                If mdiMain.languageOK Then
                    msg = "Failed to connect to arbitrary function generator."
                Else
                    msg = "连接任意函数发生器失败."
                End If

                MsgBox(msg, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If

            Exit Sub
        Catch ex As Exception

            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Error")
            Exit Sub
        Finally
            Me.Cursor = currentCursor
        End Try

    End Sub

    ''' <summary>
    ''' Reads points back section by section with DATA:READ, adds the received bytes to one buffer,
    ''' and turns each byte pair into a point in WaveData. Section addresses come from the
    ''' ImportStart field, which btnImport_Click sets.
    ''' </summary>
    Public Sub ReadWaveFromAFG(ByRef WaveData() As Double, ByVal StartPoint As Long, ByVal WaveLength As Long, Optional ByVal SectionLength As Long = 1048576)

        Dim ConnectOK As Boolean
        Dim msg As String
        Dim currentCursor = Me.Cursor

        Dim i As Long
        Dim k As Long
        Dim m As Double
        Dim Readbyte() As Byte = Nothing
        Dim ReaderByte() As Byte

        ConnectOK = False


        Dim SectionAddress As Long
        Dim SectionCount As Integer
        Dim PointsToUpload As Long
        Dim LastByteAccessed As Long
        Dim TotalTimeSpent As Long
        Dim ProgressPosition As Long
        Dim BytesReceived As Long
        Dim BeyondMaxinterval As Boolean
        Dim BytesWaiting As Boolean
        Dim ReadCompleted As Boolean

        SectionCount = 0

        Me.Cursor = Cursors.WaitCursor
        Windows.Forms.Application.DoEvents()

        ' Rounds the section count up. For example, 25000 points in 10000-point sections need 3
        ' sections, while 20000 points need 2.
        If WaveLength Mod SectionLength <> 0 Then
            SectionCount = Int(WaveLength / SectionLength) + 1
        Else
            SectionCount = Int(WaveLength / SectionLength)
        End If

        ProgressBar2.Maximum = 100
        ProgressBar2.Minimum = 0

        Try

            InterruptSend = False
            currentCursor = Me.Cursor
            Me.Cursor = Cursors.WaitCursor

            If mdiMain.languageOK Then
                msg = "Reading Progress"
            Else
                msg = "读取进度"
            End If

            Text = msg
            lblProgressMsg.Text = ""
            Windows.Forms.Application.DoEvents()

            i = 0
            ' Opens the port with opencom and does not use connect. Up to five attempts are made.
            Do Until ConnectOK Or i >= 5
                CountInitVal = 1
                Try


                    If AFG.opencom Then
                        ConnectOK = True
                    Else
                        ConnectOK = False
                        i = i + 1
                    End If
                Catch ex As Exception

                    ConnectOK = False
                    AFG = Nothing
                    Delay(100)
                    i = i + 1

                    Me.Cursor = currentCursor
                End Try
            Loop

            If ConnectOK Then
                Dim DisplayMsg As String
                Dim TimeNotSpent As Integer = 10000

                Dim StartTime As Long

                TotalTimeSpent = timeGetTime()

                SectionAddress = ImportStart

                ReadCompleted = False

                k = 1
                ' Stops after the last section, or as soon as a silence timeout or a cancel
                ' happens inside the inner loop.
                Do Until k > SectionCount Or BeyondMaxinterval Or ImCancel

                    ' Section k starts (k - 1) × SectionLength after ImportStart. The last section
                    ' asks only for the remainder, so 25000 points become requests of 10000, 10000
                    ' and 5000.
                    SectionAddress = ImportStart + (k - 1) * SectionLength
                    If k < SectionCount Then
                        PointsToUpload = SectionLength
                    Else
                        If WaveLength Mod SectionLength = 0 Then
                            PointsToUpload = SectionLength
                        Else
                            PointsToUpload = WaveLength - SectionLength * (k - 1)
                        End If
                    End If

                    AFG.SendCMD(SelectChannel & "DATA:READ " & SectionAddress & "," & PointsToUpload, vbCrLf)
                    AFG.delay(300)

                    ReadCompleted = False
                    BytesReceived = 0
                    StartTime = timeGetTime()
                    Dim RepeatCount As Integer

                    ' Polls up to five times, with 500 ms pauses after empty reads, then handles
                    ' whatever arrived.
                    Do
                        RepeatCount = 0
                        Do
                            BytesWaiting = AFG.ReadbyBytes(Readbyte)
                            RepeatCount = RepeatCount + 1
                            If Not BytesWaiting And RepeatCount < 5 Then AFG.delay(500)
                        Loop Until BytesWaiting Or RepeatCount >= 5

                        LastByteAccessed = Readbyte.Length
                        BytesReceived = BytesReceived + LastByteAccessed

                        ' StartTime is reset whenever bytes arrive, so the check below measures
                        ' silence since the last data. Five empty polls take about 2000 ms, which
                        ' is more than 1000, so a section that sends nothing ends the whole read.
                        If LastByteAccessed > 0 Then StartTime = timeGetTime()
                        If (LastByteAccessed > 0 And BytesWaiting) Then

                            ' ReaderByte keeps growing across all sections. For example, with 100
                            ' bytes held (UBound 99) and 50 new bytes, it is resized to UBound 149
                            ' and the new bytes are copied in at index 100.
                            If IsNothing(ReaderByte) Then
                                ReDim ReaderByte(LastByteAccessed - 1)
                                Readbyte.CopyTo(ReaderByte, 0)

                            Else
                                ProgressPosition = UBound(ReaderByte)
                                ReDim Preserve ReaderByte(ProgressPosition + LastByteAccessed)
                                Readbyte.CopyTo(ReaderByte, ProgressPosition + 1)

                            End If

                            ' m is the share of all expected bytes (2 per point) received so far.
                            ' For example, 5000 of 20000 bytes gives 0.25, a bar value of 25, and
                            ' an estimate of elapsed/25×75/1000 seconds.
                            m = ((ReaderByte.Length) / (2 * WaveLength))
                            Dim SpendTime1 As Integer = ((timeGetTime - TotalTimeSpent) / (m * 100)) * (100 - (m * 100)) / 1000

                            ProgressBar2.Value = m * 100

                            ' Keeps the smallest non-negative estimate, starting from 10000. The
                            ' label shows it plus one.
                            If TimeNotSpent > SpendTime1 And SpendTime1 >= 0 Then TimeNotSpent = SpendTime1

                            If mdiMain.languageOK Then
                                DisplayMsg = "Evaluating remaining : "
                            Else
                                DisplayMsg = "预计剩余时间为："
                            End If

                            lblReadProgress.Text = DisplayMsg & TimeNotSpent + 1 & " Sec."

                            AFG.delay(100)

                            ' BytesReceived counts this section only, since it is reset before
                            ' each request. The section is done once it reaches two bytes per
                            ' requested point.
                            If BytesReceived >= PointsToUpload * 2 Then
                                ReadCompleted = True
                            End If
                        End If

                        If timeGetTime - StartTime > 1000 Then
                            BeyondMaxinterval = True
                        End If

                        If Not ReadCompleted Then
                            AFG.delay(100)
                        End If

                    Loop Until ReadCompleted Or BeyondMaxinterval Or ImCancel

                    k = k + 1
                Loop
                System.Windows.Forms.Application.DoEvents()

                If Not IsNothing(ReaderByte) And Not ImCancel Then

                    ' Int drops an odd last byte, so N bytes give Int(N/2) points. Each point is
                    ' read with ToInt16 in the machine byte order. After a cancel, or when no data
                    ' came, WaveData is left as it was. Because WaveData is ByRef, the caller's
                    ' array receives the new one.
                    ReDim WaveData(Int(ReaderByte.Length / 2) - 1)

                    For i = 0 To UBound(WaveData)

                        WaveData(i) = BitConverter.ToInt16(ReaderByte, i * 2)

                    Next
                End If

                ProgressBar2.Value = ProgressBar2.Maximum
                lblReadProgress.Text = "Evaluating remaining : " & 0 & " Sec."
                Windows.Forms.Application.DoEvents()


            Else

                If mdiMain.languageOK Then
                    msg = "Failed to connect to arbitrary function generator."
                Else
                    msg = "连接任意函数发生器失败."
                End If

                MsgBox(msg, MsgBoxStyle.Critical, "Error")
                Exit Sub

            End If


            Exit Sub
        Catch ex As Exception

            Me.Cursor = currentCursor
            ' Shows a fixed message, not the exception text.
            MsgBox("Read Error!", MsgBoxStyle.Critical, "Error")
            Exit Sub

        Finally
            Me.Cursor = currentCursor
        End Try

    End Sub

    ''' <summary>
    ''' Each click lengthens the remaining post-send wait by CountInitVal seconds.
    ''' </summary>
    Private Sub lblWait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWait.Click
        CountDown = CountDown + CountInitVal
    End Sub

    ''' <summary>
    ''' Starts an asynchronous write of one whole section on AFG's mbSession, then polls until
    ''' OnWriteComplete sets WriteCompleted. Meanwhile it estimates progress from the saved
    ''' ms-per-KB speed and terminates the write if InterruptSend is set.
    ''' </summary>
    Public Function SendCMD_Bin_Asynchronous(ByRef CommandString() As Byte) As Boolean
        Dim Timeout As Integer
        Dim StartTime As Long
        Dim EndTime As Long
        Dim PercentProgress As Double

        Try
            Dim TimeSpendEstimate As Integer
            Timeout = 10000

            StartTime = timeGetTime()
            AFG.mbSession.SynchronizeCallbacks = True


            WriteCompleted = False
            asyncHandle = AFG.mbSession.BeginWrite(CommandString, New AsyncCallback(AddressOf OnWriteComplete), Nothing)

            Do Until WriteCompleted

                ' A speed that is zero or negative is replaced by 2.4, which keeps the percent
                ' formula from dividing by zero.
                If SpendPerKB <= 0.0 Then
                    SpendPerKB = 2.4
                End If

                ' Elapsed time as a share of the expected time, SpendPerKB × KB. For example, at
                ' 2.4 ms/KB an 8224-byte command is expected to take about 19.7 ms, so 10 ms in
                ' gives about 50.7%. The size comes from the cmdByte field, which is the array the
                ' binary sender passes.
                PercentProgress = ((timeGetTime - StartTime) * 100) / (SpendPerKB * (cmdByte.Length / 1000))

                If PercentProgress > 0 Then

                    ' Same remaining-time formula as the serial path. Only a smaller value
                    ' replaces Timeout, which starts at 10000.
                    TimeSpendEstimate = ((timeGetTime - StartTime) / PercentProgress * (100 - PercentProgress) / 1000) + 1

                    If Timeout > TimeSpendEstimate Then
                        Timeout = TimeSpendEstimate

                        lblProgressMsg.Text = "Evaluating remaining : " & Timeout & " Sec."
                    End If

                    ' The percent can go past 100 when the transfer is slower than the estimate,
                    ' so the bar is updated only while it is below its maximum.
                    If PercentProgress < ProgressBar1.Maximum Then
                        ProgressBar1.Value = PercentProgress
                    End If
                    Windows.Forms.Application.DoEvents()
                End If


                ' Terminate is called on every pass while InterruptSend stays set. The loop still
                ' ends only once the callback sets WriteCompleted.
                If InterruptSend Then
                    AFG.mbSession.Terminate(asyncHandle)
                End If

            Loop

            SendCMD_Bin_Asynchronous = True

            EndTime = (timeGetTime - StartTime)
            ' Measured ms per 1000 bytes. For example, 8224 bytes in 40 ms give about 4.86. The
            ' caller saves this value.
            SpendPerKB = ((EndTime * 1000) / cmdByte.Length)

            Debug.Print("Spent time on transfer (bytes:" & cmdByte.Length & ") => " & EndTime / 1000 & "Seconds.  mS/KB = " & SpendPerKB)
        Catch ex As Exception
            ' A TimeoutException is dropped silently. Any other exception is shown. Either way the
            ' function returns False.
            If Not (ex.GetType.Name = "TimeoutException") Then
                MsgBox(ex.Message)
            End If
            SendCMD_Bin_Asynchronous = False

        End Try

    End Function

    ''' <summary>
    ''' Completion callback for BeginWrite. It finishes the write with EndWrite and then sets
    ''' WriteCompleted, which releases the polling loop.
    ''' </summary>
    Private Sub OnWriteComplete(ByVal result As System.IAsyncResult)
        Dim handle As String
        Dim status As String

        Try

            AFG.mbSession.EndWrite(result)

            status = AFG.mbSession.LastStatus.ToString

            handle = CInt(result.AsyncState).ToString
            WriteCompleted = True
        Catch ex As Exception
            ' An interrupted or failed write also ends the wait in SendCMD_Bin_Asynchronous.
            WriteCompleted = True
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Besides setting the dialog result, the flag stops ReadWaveFromAFG at its next loop check,
    ''' and the data already read is then thrown away.
    ''' </summary>
    Private Sub btnIMCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMCancel.Click
        Me.DialogResult = DialogResult.Cancel
        ImCancel = True

    End Sub

    ''' <summary>
    ''' Reads the chosen range from the instrument and pastes it over the active waveform. The
    ''' section size depends on the interface: DefaultPoints for RS232 or USB, and 10000 for GPIB.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim TempData() As Double

        Dim StartTime As Long
        StartTime = timeGetTime()

        btnImport.Enabled = False
        ImCancel = False
        ImportStart = Convert.ToInt64(nupStartpoint.Value)
        ImportLength = Convert.ToInt64(nupLength.Value)
        Select Case SelectedInterface
            Case "RS232", "USB"
                ReadWaveFromAFG(TempData, ImportStart, ImportLength, DefaultPoints)
            Case "GPIB"
                ReadWaveFromAFG(TempData, ImportStart, ImportLength, 10000)
            ' For any other interface nothing is read, so TempData stays Nothing and nothing is
            ' pasted.
            Case Else


        End Select

        If Not IsNothing(TempData) Then
            ActiveForm1.PasteWaveOver(TempData, True)
        End If

        Debug.Print("Read Wave 時間：" & (timeGetTime - StartTime) / 1000 & " 秒 ," & " 長度：" & ImportLength)
        btnImport.Enabled = True
        ' Pauses half a second after the read, then closes the form.
        Delay(500)

        Me.Close()
    End Sub

    Private Sub txtImAFGLength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtImAFGLength_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub panelImport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelImport.Paint

    End Sub

    Private Sub txtImAFGStartPoint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub txtImToWave_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Changes the prefix only when a channel prefix is already in use. "CH2" selects SOUR2:, and
    ''' any other text selects SOUR1:. Both combos write the same global, so the later change wins.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If SelectChannel <> "" Then
            If ComboBox1.Text = "CH2" Then
                SelectChannel = "SOUR2:"
            Else
                SelectChannel = "SOUR1:"
            End If
        End If
    End Sub

    Private Sub frmSendOutProgress_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged

    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If SelectChannel <> "" Then
            If ComboBox2.Text = "CH2" Then
                SelectChannel = "SOUR2:"
            Else
                SelectChannel = "SOUR1:"
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub txtStartPoint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtLength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtStartAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps start + length within DefaultPoints. For example, with DefaultPoints 8192 and length
    ''' 1000, a start of 8000 becomes 7192. Setting Value here raises this handler again, but the
    ''' sum is then at the limit and nothing more changes.
    ''' </summary>
    Private Sub nupStartpoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupStartpoint.ValueChanged
        If Convert.ToDouble(nupStartpoint.Value + nupLength.Value) > DefaultPoints Then
            nupStartpoint.Value = DefaultPoints - nupLength.Value
        End If
    End Sub

    ''' <summary>
    ''' Shortens the length so that it fits after the start point, then moves the insert point back
    ''' so that the range still fits in DefaultPoints.
    ''' </summary>
    Private Sub nupLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupLength.ValueChanged
        If Convert.ToDouble(nupStartpoint.Value + nupLength.Value) > DefaultPoints Then
            nupLength.Value = DefaultPoints - nupStartpoint.Value
        End If

        If Convert.ToDouble(nupInsertpoint.Value + nupLength.Value) > DefaultPoints Then
            nupInsertpoint.Value = DefaultPoints - nupLength.Value
        End If
    End Sub

    Private Sub nupInsertpoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupInsertpoint.ValueChanged
        If Convert.ToDouble(nupInsertpoint.Value + nupLength.Value) > DefaultPoints Then
            nupInsertpoint.Value = DefaultPoints - nupLength.Value
        End If
    End Sub

    ''' <summary>
    ''' Same clamp as the import start point, applied to the send range.
    ''' </summary>
    Private Sub nupSendStartpoint_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupSendStartpoint.ValueChanged
        If Convert.ToDouble(nupSendStartpoint.Value + nupSendLength.Value) > DefaultPoints Then
            nupSendStartpoint.Value = DefaultPoints - nupSendLength.Value
        End If
    End Sub

    ''' <summary>
    ''' Clamps both the source range and the target memory range. For example, with DefaultPoints
    ''' 8192 and memory address 8000, a length of 1000 moves the address to 7192.
    ''' </summary>
    Private Sub nupSendLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupSendLength.ValueChanged
        If Convert.ToDouble(nupSendStartpoint.Value + nupSendLength.Value) > DefaultPoints Then
            nupSendLength.Value = DefaultPoints - nupSendStartpoint.Value
        End If

        If Convert.ToDouble(nupSendMemory.Value + nupSendLength.Value) > DefaultPoints Then
            nupSendMemory.Value = DefaultPoints - nupSendLength.Value
        End If
    End Sub

    ''' <summary>
    ''' Keeps the target memory address plus the send length within DefaultPoints.
    ''' </summary>
    Private Sub nupSendMemory_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupSendMemory.ValueChanged
        If Convert.ToDouble(nupSendMemory.Value + nupSendLength.Value) > DefaultPoints Then
            nupSendMemory.Value = DefaultPoints - nupSendLength.Value
        End If
    End Sub
End Class
