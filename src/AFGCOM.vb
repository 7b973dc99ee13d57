' Drives an instrument over a serial port, with the port fixed at 115200 baud, 8 data bits, one
' stop bit, no parity and no handshake. Connect and OpenCOM open the port and confirm that the
' device answers, through GetIDN or an *OPC? query, and close the port again if the check fails.
' SendQuery writes a command with SendCMD, then polls with Delay until enough bytes or an end
' character arrive or the timeout passes, and then collects the reply. The send and read helpers
' append failures to a private ErrorMessage instead of throwing them.
Option Compare Text
Option Explicit On
Imports System.IO.Ports
Imports System.Runtime
Imports System
Imports System.IO
Imports System.Threading
Imports System.Diagnostics


Public Class AFGCOM
    Inherits SerialPort
    ''' <summary>
    ''' Holds error text that builds up over time. Callers append to Message with &amp;=, so earlier
    ''' messages are kept until Clear is called.
    ''' </summary>
    Public Structure ErrorMessage
        Dim Message As String
        Public Sub Clear()
            Message = ""
        End Sub
    End Structure
    ''' <summary>
    ''' Returns the milliseconds since system start as an unsigned 32-bit count. SendQuery uses it
    ''' for its coarse timeouts.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("winmm.dll", SetLastError:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
    ExactSpelling:=True, EntryPoint:="timeGetTime")> _
Public Shared Function timeGetTime() As UInteger
    End Function
    ''' <summary>
    ''' Fills X with the current high-resolution tick count. Delay divides the difference between
    ''' two readings by the frequency to get elapsed time.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Kernel32", SetLastError:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
ExactSpelling:=True, EntryPoint:="QueryPerformanceCounter")> _
Public Shared Function QueryPerformanceCounter(ByRef X As Long) As Short
    End Function
    <System.Runtime.InteropServices.DllImport("Kernel32", SetLastError:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
ExactSpelling:=True, EntryPoint:="QueryPerformanceFrequency")> _
Public Shared Function QueryPerformanceFrequency(ByRef X As Long) As Short
    End Function

    ''' <summary>
    ''' Ticks per second, read again on every Delay call.
    ''' </summary>
    Private PerformFreq As Long
    Private IConnected As Boolean
    Private ErrMessage As ErrorMessage
    Public Sub New()
        IConnected = False
    End Sub
    ''' <summary>
    ''' Returns True only if the *IDN? reply contains AFG or FGX, ignoring case. If the port is
    ''' already open, the setup block is skipped, ID stays empty, and the port is closed with False
    ''' returned.
    ''' </summary>
    Public Function Connect() As Boolean
        Dim ErrTimes As Integer = 0, Retry As Boolean = False
        Dim ID As String = ""
        Do
            Retry = False
            Try
                If Not IsOpen Then
                    BaudRate = 115200
                    DataBits = 8
                    StopBits = IO.Ports.StopBits.One
                    Parity = IO.Ports.Parity.None
                    Handshake = Handshake.None
                    ReadBufferSize = 1024 * 1024 * 1
                    Delay(100)
                    Open()
                    Delay(200)
                    ID = GetIDN()
                End If
            Catch ex As Exception

                ErrTimes += 1
                Debug.Print("ErrTimes=" & ErrTimes)
                Debug.Print(ex.ToString)
                ' An UnauthorizedAccessException is retried while ErrTimes is 10 or less. That
                ' allows up to 11 open attempts before the eleventh failure is rethrown. An
                ' IOException ends the loop without a retry, leaving ID empty so the method
                ' returns False.
                If ex.GetType.Name = "UnauthorizedAccessException" And ErrTimes <= 10 Then
                    Retry = True

                ElseIf ex.GetType.Name = "IOException" Then

                Else
                    Throw ex
                End If
            End Try
        Loop While Retry = True
        ' InStr returns a position, or 0 if the text is absent. Or combines the two positions
        ' bitwise, so the result is nonzero when either text is found.
        If InStr(ID, "AFG", CompareMethod.Text) Or InStr(ID, "FGX", CompareMethod.Text) Then
            Return True
        Else
            If Me.IsOpen Then Me.Close()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Same open and retry logic as Connect, but any non-empty reply to *OPC? counts as success.
    ''' The device type is not checked.
    ''' </summary>
    Public Function OpenCOM() As Boolean
        Dim ErrTimes As Integer = 0
        Dim Retry As Boolean = False
        Dim ID As String = ""
        Do
            Retry = False
            Try
                If Not IsOpen Then
                    BaudRate = 115200
                    DataBits = 8
                    StopBits = IO.Ports.StopBits.One
                    Parity = IO.Ports.Parity.None
                    Handshake = Handshake.None
                    ReadBufferSize = 1024 * 1024 * 1
                    Delay(100)
                    Open()
                    Delay(200)
                    SendQuery("*OPC?", ID, 50, vbCr, 1)
                End If
            Catch ex As Exception

                ErrTimes += 1
                Debug.Print("ErrTimes=" & ErrTimes)
                Debug.Print(ex.ToString)
                If ex.GetType.Name = "UnauthorizedAccessException" And ErrTimes <= 10 Then
                    Retry = True

                ElseIf ex.GetType.Name = "IOException" Then

                Else
                    Throw ex
                End If
            End Try
        Loop While Retry = True
        If ID <> "" Then
            Return True
        Else
            If Me.IsOpen Then Me.Close()
            Return False
        End If
    End Function
    Public Sub Disconnect()
        Try
            If IsOpen Then
                Close()
                Debug.Print("AFGCOM Disconnect,  isOpen=>" & IsOpen)
                ' Waits 500 ms after closing so that an immediate reopen does not follow at once.
                Delay(500)
            End If
        Catch ex As Exception
            Debug.Print(ex.ToString)
            Throw ex


        End Try
    End Sub
    ''' <summary>
    ''' Waits using the performance counter. It sleeps 10 ms per pass and pumps Windows Forms
    ''' messages so the UI stays responsive. As a result, the real wait runs up to about one pass
    ''' past Delay_mS. A value of zero or less returns at once, because spendTime starts at 0.
    ''' </summary>
    Public Sub Delay(ByVal Delay_mS As Long)
        Dim StartTime As Long
        Dim EndTime As Long
        Try

            QueryPerformanceFrequency(PerformFreq)
            Dim spendTime As Long
            QueryPerformanceCounter(StartTime)
            Do While spendTime < Delay_mS
                Thread.Sleep(10)
                System.Windows.Forms.Application.DoEvents()
                QueryPerformanceCounter(EndTime)
                ' Converts ticks to milliseconds. For example, with a frequency of 10,000,000 and
                ' a difference of 1,000,000 ticks, the result is 1000 × 1,000,000 / 10,000,000 =
                ' 100 ms.
                spendTime = 1000 * (EndTime - StartTime) / PerformFreq
            Loop
        Catch ex As Exception
            Throw ex

        End Try
    End Sub
    ''' <summary>
    ''' Returns True once the text and Suffix are written. When the port is closed, no Return runs
    ''' and the function yields the default False. Timeout messages are not recorded.
    ''' </summary>
    Public Function SendCMD(ByVal CommandString As String, Optional ByVal Suffix As String = vbCrLf) As Boolean
        Try
            If Me.IsOpen Then
                Write(CommandString & Suffix)
                Return True
            End If
        Catch ex As Exception
            If ex.GetType.Name <> "TimeoutException" Then
                ErrMessage.Message &= ex.Message
            End If
            Return False
        End Try
    End Function
    Public Function SendCMD_Bin(ByRef CommandString As Byte()) As Boolean
        Try
            If Me.IsOpen Then
                Write(CommandString, 0, CommandString.Length)
                Return True
            End If
        Catch ex As Exception
            If ex.GetType.Name <> "TimeoutException" Then
                ErrMessage.Message &= ex.Message
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sizes InByte to exactly the number of bytes waiting. When nothing is waiting, it returns
    ''' False and leaves InByte unchanged.
    ''' </summary>
    Public Function ReadByBytes(ByRef InByte As Byte()) As Boolean
        Dim count As Integer

        Try
            count = BytesToRead
            If count > 0 Then
                ReDim InByte(count - 1)
                Me.Read(InByte, 0, count)
                Return True
            Else
                Return False
            End If
        Catch ex As System.TimeoutException
            ErrMessage.Message &= ex.Message
            Return False
        Catch ex As Exception
            ErrMessage.Message &= ex.Message
            Return False
        End Try

    End Function

    Public Function ReadIncomBytes(ByRef InByte As Byte()) As Boolean
        Return ReadByBytes(InByte)
    End Function


    ' ''Read String
    Public Function ReadIncomBytes(ByRef inString As String) As Boolean
        Dim count As Integer

        Try
            count = BytesToRead
            If count > 0 Then
                inString = ReadExisting()
                Return True
            Else
                Return False
            End If
        Catch ex As System.TimeoutException
            ErrMessage.Message &= ex.Message
            Return False
        Catch ex As Exception
            ErrMessage.Message &= ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Success reflects only whether the command was sent. Even after a timeout, whatever has
    ''' arrived is read and True is returned. With the default BytesMustReceive of 0, the loop never
    ''' runs, so the result is a single Delay followed by one read.
    ''' </summary>
    Public Function SendQuery(ByVal Command As String, ByRef inbyte As Byte(), Optional ByVal Delay_mS As Long = 50, Optional ByVal BytesMustReceive As Integer = 0, Optional ByVal TimeOut_S As Integer = 1) As Boolean
        Dim count As Integer = 0
        Dim Success As Boolean = False
        Dim StartTime As Long
        Dim EndTime As Long
        Dim TimeOver As Boolean = False
        ' Converts the timeout to milliseconds to match timeGetTime. For example, 1 s becomes 1000
        ' ms, which with a Delay_mS of 50 allows about 20 polls.
        TimeOut_S = TimeOut_S * 1000
        StartTime = timeGetTime
        If SendCMD(Command) Then
            Delay(Delay_mS)
            count = BytesToRead
            Do While count < BytesMustReceive And Not TimeOver
                EndTime = timeGetTime
                If EndTime - StartTime >= TimeOut_S Then
                    TimeOver = True
                Else
                    TimeOver = False
                End If
                Delay(Delay_mS)
                count = BytesToRead
            Loop
            ReadIncomBytes(inbyte)
            Success = True
        Else
            Success = False
        End If
        Return Success
    End Function


    ''' <summary>
    ''' Keeps reading until EOFChar appears in the collected text or the timeout passes. Unlike the
    ''' byte overload, it rethrows any exception after recording it.
    ''' </summary>
    Public Function SendQuery(ByVal Command As String, ByRef inString As String, Optional ByVal Delay_mS As Long = 50, Optional ByVal EOFChar As Char = ControlChars.Cr, Optional ByVal TimeOut_S As Integer = 1) As Boolean
        Dim Success As Boolean = False
        Dim StartTime, EndTime As Long
        Dim TimeOver As Boolean = False
        Dim ReadString As String = ""
        Try
            TimeOut_S = TimeOut_S * 1000
            StartTime = timeGetTime
            If SendCMD(Command) Then
                Delay(Delay_mS)
                ReadString = ReadExisting()
                Do While (InStr(ReadString, EOFChar, CompareMethod.Text) <= 0) And Not TimeOver
                    EndTime = timeGetTime
                    If EndTime - StartTime >= TimeOut_S Then
                        TimeOver = True
                    Else
                        TimeOver = False
                    End If
                    Delay(Delay_mS)
                    ReadString &= ReadExisting()
                Loop

                ' Makes one more read after the loop to pick up bytes that arrived after the end
                ' character.
                ReadString &= ReadExisting()
                Success = True
            Else
                Success = False
            End If
        Catch ex As Exception
            ErrMessage.Message &= ex.Message
            Success = False
            Throw ex
        End Try
        inString = ReadString
        Return Success
    End Function
    ''' <summary>
    ''' Throws if the port is closed. Otherwise it returns the *IDN? reply, which is empty if
    ''' nothing arrived within 1 s.
    ''' </summary>
    Public Function GetIDN() As String
        Dim sInput As String = ""
        If Not IsOpen Then Throw New Exception("Serialport Closed")
        SendQuery("*IDN?", sInput, 50, vbCr, 1)
        Return sInput

    End Function

End Class
