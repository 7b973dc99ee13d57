' Wraps a GPIB instrument session from the NI-488.2 library in a Windows Forms control that opens
' a device at a board and primary address, sends text or binary commands and reads replies.
' Connect opens the session, queries *IDN? through GetIDN and SendQuery, and keeps the session
' only when the reply contains AFG or FGX. OpenCOM opens it without that check. mbSession and
' bIsOpen hold the shared session state, which the send methods, GetIDN and Disconnect test before
' use. Send methods append non-timeout errors to ErrMessage and return False, read methods append
' every error, and SendQuery appends and then rethrows. Option Compare Text makes the string
' comparisons here case-insensitive, including the exception type-name tests.
Option Compare Text

Public Class AFGGPIB
    Inherits System.Windows.Forms.Control
    ''' <summary>
    ''' Counts per second of the performance counter, refreshed on each Delay call and used to turn
    ''' counter ticks into milliseconds.
    ''' </summary>
    Dim PerformFreq As Long
    ''' <summary>
    ''' Holds error text gathered by the send and read methods; each failure appends its message
    ''' with no separator, and Clear empties it.
    ''' </summary>
    Public Structure ErrorMessage
        Dim Message As String
        Public Sub Clear()
            Message = ""
        End Sub
    End Structure

    Private IConnected As Boolean = False 'Set to True if connected, False otherwise
    ''' <summary>
    ''' True only while mbSession holds a created device; it is set after construction and reset
    ''' whenever the session is disposed.
    ''' </summary>
    Private bIsOpen As Boolean = False
    Private strPortName As String = "10"
    ''' <summary>
    ''' Converted with CByte when the device is created, so a value outside 0 to 255, such as 300,
    ''' raises OverflowException there, and the inner general catch shows it in a message box.
    ''' </summary>
    Private PriAddress As Integer = 10
    Public mbSession As NationalInstruments.NI4882.Device
    ''' <summary>
    ''' Board index passed with the primary address to the Device constructor.
    ''' </summary>
    Public BoardNo As Integer = 0

    Private ErrMessage As ErrorMessage
    ''' <summary>
    ''' Shared between SendCMD_Bin_Asynchronous, which clears it and waits, and OnWriteComplete,
    ''' which sets it.
    ''' </summary>
    Private WriteCompleted As Boolean = False
    Private asyncHandle As IAsyncResult

    Public Declare Function timeGetTime Lib "winmm.dll" () As UInteger
    Public Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Long) As Short
    Public Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Long) As Short
    ''' <summary>
    ''' Terminator appended to text commands and queries unless a caller passes another suffix to
    ''' SendCMD.
    ''' </summary>
    Const DefaultSuffix As String = vbCrLf
#Region "Properties"
    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return bIsOpen
        End Get
    End Property

    Public Property PortName() As String
        Get
            Return strPortName
        End Get
        Set(ByVal Value As String)
            strPortName = Value
        End Set
    End Property

    Public Property PrimaryAddress() As Integer
        Get
            Return PriAddress
        End Get
        Set(ByVal Value As Integer)
            PriAddress = Value
        End Set
    End Property
#End Region
#Region "Public methods"
    Public Function Connect() As Boolean
        ' Connect to the GPIB device.
        Dim errcount As Integer = 0
        Dim continueLoop As Boolean = False
        Dim IDNReply As String = ""

        ' The loop runs a second time only after a first UnauthorizedAccessException. An
        ' IOException ends it with IDNReply empty, so Connect returns False.
        Do
            continueLoop = False
            Try
                Try
                    mbSession = New NationalInstruments.NI4882.Device(BoardNo, CByte(PriAddress))

                    bIsOpen = True

                Catch ex As InvalidCastException
                    MsgBox(ex.ToString)
                Catch ex As Reflection.TargetInvocationException

                    Debug.Print(ex.ToString)
                Catch ex As Exception


                    MessageBox.Show(ex.ToString)
                Finally

                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                End Try
                ' If the device could not be created, the inner catches have already reported it.
                ' bIsOpen is then False, so GetIDN throws and the outer catch rethrows.
                IDNReply = GetIDN()
                Delay(100)
            Catch ex As Exception
                errcount = errcount + 1
                ' A second UnauthorizedAccessException fails this test and falls to the final
                ' branch, which disposes any open session and rethrows.
                If ex.GetType.Name = "UnauthorizedAccessException" And errcount <= 1 Then
                    continueLoop = True
                ElseIf (ex.GetType.Name = "IOException") Then 'Can't open port
                Else
                    If bIsOpen Then
                        mbSession.Dispose()
                        bIsOpen = False
                    End If
                    Throw ex
                End If

            End Try


        Loop While continueLoop
        ' InStr returns the 1-based match position or 0, and Or combines the two positions, so any
        ' match gives a nonzero value that counts as True; for a reply such as "abc,afg100" the
        ' first InStr returns 5 despite the case difference.
        If InStr(IDNReply, "AFG", CompareMethod.Text) Or InStr(IDNReply, "FGX", CompareMethod.Text) Then
            Return True
        Else
            If bIsOpen Then
                mbSession.Dispose()
                bIsOpen = False
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Opens the device without the identity check that Connect makes; an exception from the
    ''' constructor is reported by the inner catches, after which the loop ends and the function
    ''' returns the Boolean default False.
    ''' </summary>
    Public Function OpenCOM() As Boolean
        Dim errcount As Integer = 0
        Dim continueLoop As Boolean = False
        Do
            continueLoop = False
            Try
                Try
                    mbSession = New NationalInstruments.NI4882.Device(BoardNo, CByte(PriAddress))

                    bIsOpen = True

                    Return True
                Catch ex As InvalidCastException
                    MsgBox(ex.ToString)
                Catch ex As Reflection.TargetInvocationException

                    Debug.Print(ex.ToString)
                Catch ex As Exception


                    MessageBox.Show(ex.ToString)
                Finally

                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                End Try

            Catch ex As Exception
                errcount = errcount + 1
                If ex.GetType.Name = "UnauthorizedAccessException" And errcount <= 1 Then
                    continueLoop = True
                ElseIf ex.GetType.Name = "IOException" Then 'Can't open port
                Else
                    If bIsOpen Then
                        mbSession.Dispose()
                        bIsOpen = False
                    End If

                    Throw ex
                End If
                Return False
            End Try
        Loop While continueLoop
    End Function

    ''' <summary>
    ''' Acts only on an open session: it sends system:local, waits 100 ms and then disposes the
    ''' session, while a closed control is left untouched.
    ''' </summary>
    Public Sub Disconnect() 'throw error
        Try
            If bIsOpen Then
                SendCMD("system:local", DefaultSuffix)
                Delay(100)
                mbSession.Dispose()
                bIsOpen = False
            End If

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Waits in 10 ms sleeps while pumping messages, so other event handlers can run during the
    ''' wait and the real delay rounds up to a whole sleep; elapsed time is 1000 * ticks /
    ''' frequency, so 1,000,000 ticks at 10,000,000 per second gives 100 ms.
    ''' </summary>
    Public Sub Delay(ByVal Delay_mS As Long)
        Dim StartTime As Long
        Dim StopTime As Long
        Dim ElapseTime As Long
        Try
            QueryPerformanceFrequency(PerformFreq)
            QueryPerformanceCounter(StartTime)
            Do Until ElapseTime >= Delay_mS
                System.Threading.Thread.Sleep(10)
                Windows.Forms.Application.DoEvents()
                QueryPerformanceCounter(StopTime)
                ElapseTime = CLng((1000 * (StopTime - StartTime) / PerformFreq))
            Loop
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

#Region "Send commands to device"
    ''' <summary>
    ''' Returns True only after a write on an open session; with the session closed nothing is
    ''' written and the Boolean default False is returned, and a TimeoutException returns False
    ''' without touching ErrMessage.
    ''' </summary>
    Public Function SendCMD(ByVal CommandString As String, Optional ByVal Suffix As String = DefaultSuffix) As Boolean
        Try
            If IsOpen = True Then
                mbSession.Write(CommandString + Suffix)
                Return True
            End If
        Catch ex As System.Exception
            If ex.GetType.Name <> "TimeoutException" Then
                ErrMessage.Message = ErrMessage.Message + ex.Message

            Else
            End If
            Return False
        End Try
    End Function
    Public Function SendCMD_Bin(ByRef CommandString() As Byte) As Boolean
        Try
            If IsOpen = True Then
                mbSession.Write(CommandString)
                Return True
            End If
        Catch ex As System.Exception
            If ex.GetType.Name <> "TimeoutException" Then
                ErrMessage.Message = ErrMessage.Message + ex.Message

            Else
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A closed session returns False without writing, and exceptions thrown while starting the
    ''' write are handled as in SendCMD_Bin.
    ''' </summary>
    Public Function SendCMD_Bin_Asynchronous(ByRef CommandString() As Byte) As Boolean
        Try
            If IsOpen = True Then
                WriteCompleted = False
                asyncHandle = mbSession.BeginWrite(CommandString, New AsyncCallback(AddressOf OnWriteComplete), Nothing)

                ' Returns only after OnWriteComplete sets WriteCompleted, also when the write
                ' failed. Messages are pumped so the form stays responsive.
                Do While WriteCompleted = False
                    Application.DoEvents()
                Loop
                ' True is returned even when OnWriteComplete caught a failure, which only its
                ' message box reports.
                Return True
            End If

        Catch ex As System.Exception
            If ex.GetType.Name <> "TimeoutException" Then
                ErrMessage.Message = ErrMessage.Message + ex.Message
            End If
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' EndWrite completes the write started by BeginWrite and raises its error, if any; the status
    ''' and state strings are only read into locals.
    ''' </summary>
    Private Sub OnWriteComplete(ByVal result As IAsyncResult)
        Dim stringData As String
        Dim stringStatus As String

        Try
            mbSession.EndWrite(result)
            stringStatus = mbSession.LastStatus().ToString()
            stringData = CInt(result.AsyncState).ToString()
            WriteCompleted = True
        Catch ex As System.Exception
            ' A failed or terminated write also ends the wait in SendCMD_Bin_Asynchronous.
            WriteCompleted = True
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Reads a whole byte array from the device into InByte; False means a null result or an
    ''' exception, and any exception, timeouts included, is appended to ErrMessage.
    ''' </summary>
    Public Function ReadByBytes(ByRef InByte() As Byte) As Boolean
        Dim NumBytes As Integer
        Try
            ReDim InByte(NumBytes - 1)

            ' The array sized by the ReDim above is replaced by the one the read returns.
            InByte = mbSession.ReadByteArray()
            If InByte Is Nothing Then
                Return False
            Else
                Return True
            End If

        Catch ex As System.TimeoutException
            ErrMessage.Message = ErrMessage.Message + ex.Message

            Return (False)
        Catch ex As System.Exception
            ErrMessage.Message = ErrMessage.Message + ex.Message

            Return (False)
        End Try
    End Function

    Public Function ReadIncomBytes(ByRef InByte() As Byte) As Boolean

        Return ReadByBytes(InByte)
    End Function
    ''' <summary>
    ''' An empty reply counts as failure, as does any exception, whose message is appended to
    ''' ErrMessage.
    ''' </summary>
    Public Function ReadIncomBytes(ByRef inString As String) As Boolean
        Try
            inString = ""
            inString = mbSession.ReadString
            If Len(inString) = 0 Then Return (False)
            Return (True)

        Catch ex As System.TimeoutException
            ErrMessage.Message = ErrMessage.Message + ex.Message

            Return (False)
        Catch ex As System.Exception
            ErrMessage.Message = ErrMessage.Message + ex.Message

            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Writes the command with CRLF and reads one string reply, returning True when the reply is
    ''' non-empty; unlike the send methods it does not check IsOpen, and it rethrows any error after
    ''' appending it to ErrMessage.
    ''' </summary>
    Public Function SendQuery(ByVal Command As String, ByRef inString As String, Optional ByVal Delay_mS As Long = 10, Optional ByVal EOFChar As Char = vbCr, Optional ByVal TimeOut_S As Integer = 1) As Boolean
        ' Send a query to the device and wait for a response.
        Dim FinishSending As Boolean = False
        Dim ReadMessage As String = ""

        Try

            mbSession.Write(Command + DefaultSuffix)
            ReadMessage = mbSession.ReadString()


            If Len(ReadMessage) > 0 Then
                FinishSending = True
            Else
                FinishSending = False
            End If
        Catch ex As System.Exception
            ErrMessage.Message = ErrMessage.Message + ex.Message

            FinishSending = False
            Throw ex
        End Try
        inString = ReadMessage
        Return FinishSending
    End Function
    ''' <summary>
    ''' Throws if no session is open; otherwise it returns the *IDN? reply, possibly empty, and any
    ''' query error propagates to the caller, such as Connect.
    ''' </summary>
    Public Function GetIDN() As String
        Dim returnStr As String = ""
        If bIsOpen = False Then Throw New Exception("Port Closed")
        SendQuery("*IDN?", returnStr, 10, vbCr, 1)
        Return returnStr
    End Function
#End Region
End Class
