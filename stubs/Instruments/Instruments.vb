' Stand-in for the instruments, which are hosts: an arbitrary function generator (AFG) and a GDS
' oscilloscope whose input is the generator's output. Each shows as a serial port: a
' pseudo-terminal whose slave end is linked where Mono lists serial ports (/dev/ttyUSB0 for the
' AFG, /dev/ttyUSB1 for the GDS). The AFG also answers one GPIB primary address for the NI-488.2
' stand-in, over TCP on 127.0.0.1, port NI4882_PORT (default 5025).
' Start (as root, for /dev): mono Instruments.exe [AFG model] [GPIB address] [AFG port] [GDS port]
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading

Module Instruments
    <DllImport("libc")> Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Function symlink(ByVal target As String, ByVal linkpath As String) As Integer
    End Function
    <DllImport("libc")> Private Function unlink(ByVal pathname As String) As Integer
    End Function

    Private Model As String = "AFG3000"
    ' The generator: its point memory, one past the highest address written, and its ARB rate.
    Private ReadOnly Memory(1048575) As Short
    Private Used As Integer
    Private Rate As Double = 1000000.0
    ' The oscilloscope: seconds and volts per division, offset, and the record length.
    Private TimeScale As Double = 0.001
    Private VoltScale As Double = 1.0
    Private VoltOffset As Double = 0.0
    Private RecordLength As Integer = 500
    Private ReadOnly Slaves As New List(Of Stream)

    Sub Main(ByVal Args() As String)
        If Args.Length > 0 Then Model = Args(0)
        Dim Address As String = If(Args.Length > 1, Args(1), "1")
        Dim AFGPort As Stream = OpenPty(If(Args.Length > 2, Args(2), "/dev/ttyUSB0"))
        Dim GDSPort As Stream = OpenPty(If(Args.Length > 3, Args(3), "/dev/ttyUSB1"))
        Dim Port As String = Environment.GetEnvironmentVariable("NI4882_PORT")
        Dim Listener As New TcpListener(IPAddress.Loopback, If(String.IsNullOrEmpty(Port), 5025, CInt(Port)))
        Listener.Start()
        Start(Sub() Serve(AFGPort, False))
        Start(Sub() Serve(GDSPort, True))
        Console.WriteLine(Model & " at GPIB " & Address & " ready")
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            ' The first line names the primary address; another address finds no listener.
            Start(Sub()
                      Dim Bus As NetworkStream = Client.GetStream()
                      If ReadCommand(Bus, Nothing) = "GPIB " & Address Then Serve(Bus, False)
                      Client.Close()
                  End Sub)
        Loop
    End Sub

    Private Sub Start(ByVal Work As ThreadStart)
        Dim Worker As New Thread(Work)
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    ' Under Mono a file handle is the descriptor itself, so the master opened here goes to
    ' grantpt, unlockpt and ptsname. The slave stays open so the master reads on when the program
    ' closes the port.
    Private Function OpenPty(ByVal Link As String) As Stream
        Dim Master As New FileStream("/dev/ptmx", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Dim fd As Integer = Master.SafeFileHandle.DangerousGetHandle().ToInt32()
        grantpt(fd)
        unlockpt(fd)
        Dim Slave As String = Marshal.PtrToStringAnsi(ptsname(fd))
        Slaves.Add(New FileStream(Slave, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1))
        unlink(Link)
        If symlink(Slave, Link) <> 0 Then Throw New IOException("Cannot link " & Link)
        Return Master
    End Function

    ' Reads one command up to its line feed. A definite-length block (#<n><count><bytes>) is read
    ' whole into Block, whatever bytes it holds.
    Private Function ReadCommand(ByVal Io As Stream, ByRef Block As Byte()) As String
        Dim Line As New StringBuilder
        Dim b As Integer = Io.ReadByte()
        Block = Nothing
        Do Until b = 10
            If b < 0 Then Return Nothing
            If b = Asc("#") Then
                Dim Count As String = ""
                For i As Integer = 1 To Io.ReadByte() - Asc("0")
                    Count &= ChrW(Io.ReadByte())
                Next
                ReDim Block(CInt(Count) - 1)
                Dim Got As Integer = 0
                Do While Got < Block.Length
                    Dim n As Integer = Io.Read(Block, Got, Block.Length - Got)
                    If n <= 0 Then Return Nothing
                    Got += n
                Loop
            ElseIf b <> 13 Then
                Line.Append(ChrW(b))
            End If
            b = Io.ReadByte()
        Loop
        Return Line.ToString()
    End Function

    Private Sub Serve(ByVal Io As Stream, ByVal Scope As Boolean)
        Dim Block As Byte() = Nothing
        Dim Command As String = ReadCommand(Io, Block)
        Do Until Command Is Nothing
            Dim Reply As Byte() = Nothing
            SyncLock Memory
                ' A command the instrument cannot carry out is dropped, as its error queue would
                ' take it.
                Try
                    Reply = If(Scope, Oscilloscope(UCase(Trim(Command))), Generator(Command, Block))
                Catch ex As Exception
                    Console.Error.WriteLine(Command & ": " & ex.Message)
                End Try
            End SyncLock
            If Reply IsNot Nothing Then
                Io.Write(Reply, 0, Reply.Length)
                Io.Flush()
            End If
            Command = ReadCommand(Io, Block)
        Loop
    End Sub

    Private Function Answer(ByVal Value As Object) As Byte()
        Return Encoding.ASCII.GetBytes(Convert.ToString(Value, CultureInfo.InvariantCulture) & vbCrLf)
    End Function

    Private Function Generator(ByVal Command As String, ByVal Block As Byte()) As Byte()
        Dim Parts() As String = Command.Split(","c)
        Dim Header As String = UCase(Trim(Parts(0)))
        ' A source prefix (SOUR1:, SOURce1:) addresses the same memory.
        If Header Like "SOUR*:*" Then Header = Header.Substring(Header.IndexOf(":") + 1)
        Select Case True
            Case Header = "*IDN?"
                Return Answer("STAND-IN," & Model & ",0,1.0")
            Case Header = "*OPC?"
                Return Answer(1)
            Case Header = "DATA:DAC VOLATILE"
                Dim Address As Integer = CInt(Parts(1))
                If Block IsNot Nothing Then
                    For i As Integer = 0 To Block.Length \ 2 - 1
                        Store(Address + i, BitConverter.ToInt16(Block, 2 * i))
                    Next
                Else
                    For i As Integer = 2 To Parts.Length - 1
                        Store(Address + i - 2, CShort(Parts(i)))
                    Next
                End If
            Case Header Like "DATA:READ *"
                ' Two bytes a point, as they were written, with no terminator.
                Dim First As Integer = CInt(Header.Substring(10))
                Dim Points(2 * CInt(Parts(1)) - 1) As Byte
                For i As Integer = 0 To Points.Length \ 2 - 1
                    BitConverter.GetBytes(Memory(First + i)).CopyTo(Points, 2 * i)
                Next
                Return Points
            Case Header = "ARB:RATE?"
                Return Answer(Rate)
            Case Header Like "ARB:RATE *"
                Rate = Val(Header.Substring(9))
        End Select
        Return Nothing
    End Function

    Private Sub Store(ByVal Address As Integer, ByVal Value As Short)
        Memory(Address) = Value
        Used = Math.Max(Used, Address + 1)
    End Sub

    Private Function Oscilloscope(ByVal Command As String) As Byte()
        Select Case True
            Case Command = "*IDN?"
                Return Answer("STAND-IN,GDS-2102,0,1.0")
            Case Command = "TIMEBASE:SCALE?"
                Return Answer(TimeScale.ToString("0.000E+00", CultureInfo.InvariantCulture))
            Case Command Like "CHANNEL#:SCALE?"
                Return Answer(VoltScale.ToString("0.000E+00", CultureInfo.InvariantCulture))
            Case Command Like "CHANNEL#:OFFSET?"
                Return Answer(VoltOffset.ToString("0.000E+00", CultureInfo.InvariantCulture))
            Case Command = "MEASURE:VPP?"
                Dim Samples() As Short = Capture()
                Return Answer((Samples.Max() - Samples.Min()) / 25 * VoltScale)
            Case Command Like ":ACQUIRE:LENGTH #"
                RecordLength = 500 << CInt(Command.Substring(16))
            Case Command Like ":ACQUIRE#:MEMORY?"
                ' #<digits><length>, the sample rate and four more bytes (channel, three
                ' reserved), then the samples, all high byte first.
                Dim Samples() As Short = Capture()
                Dim Length As String = CStr(8 + 2 * Samples.Length)
                Dim Reply As New MemoryStream
                Reply.Write(Encoding.ASCII.GetBytes("#" & Length.Length & Length), 0, 2 + Length.Length)
                Dim SampleRate() As Byte = BitConverter.GetBytes(CSng(RecordLength / (10 * TimeScale)))
                Array.Reverse(SampleRate)
                Reply.Write(SampleRate, 0, 4)
                Reply.Write(New Byte() {CByte(Val(Command.Substring(8))), 0, 0, 0}, 0, 4)
                For Each Sample As Short In Samples
                    Reply.WriteByte(CByte((Sample >> 8) And 255))
                    Reply.WriteByte(CByte(Sample And 255))
                Next
                Return Reply.ToArray()
        End Select
        Return Nothing
    End Function

    ' The generator's output over the ten divisions of the screen: the memory played from address
    ' 0 to the highest address written, at the ARB rate, again and again. The generator's full
    ' scale (511 for the FGX models, 32767 for the others) is 100 on the converter, four
    ' divisions.
    Private Function Capture() As Short()
        Dim FullScale As Double = If(InStr(Model, "FGX", CompareMethod.Text) > 0, 511, 32767)
        Dim Samples(RecordLength - 1) As Short
        Dim PointsPerSample As Double = Rate * 10 * TimeScale / RecordLength
        For k As Integer = 0 To RecordLength - 1
            If Used > 0 Then
                Dim Point As Long = CLng(Math.Floor(k * PointsPerSample)) Mod Used
                Samples(k) = CShort(Math.Round(Memory(CInt(Point)) * 100 / FullScale))
            End If
        Next
        Return Samples
    End Function
End Module
