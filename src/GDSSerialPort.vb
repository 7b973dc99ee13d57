Option Compare Text
Imports System.IO.Ports

Public Class GDSSerialPort
    Inherits System.Windows.Forms.Control

    Public WithEvents SerialPort1 As New System.IO.Ports.SerialPort
    Private RdByte() As Byte
    Private RawData(499) As Int16
    Private VScale As Double
    Private TimeScale As Double
    Private VOffset As Double
    Private inBytes As Integer
    Declare Function timeGetTime Lib "winmm.dll" () As UInteger


    Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Long) As Short
    Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Long) As Short
    Private PerformFreq As Long
    'Structure
    Structure ErrorMessage
        Dim Message As String

        Sub Clear()
            Message = "" '<--清除所有資料
        End Sub
    End Structure
    Private ErrMessage As ErrorMessage
    Private TPointCount As Integer


    ' 改於顯示時產生
    Structure DisplayPoint
        Dim AD_Val As Integer   'AD值
        Dim Paint_Val As Single '描繪座標
    End Structure
    'Model name
    Public Enum SeriesName
        GDS800
        GDS2000
        GDS1000
        GDS1000A
        GDS3000
    End Enum

    Public Sub Connect()

        '-----------------------
        '初始化ARB
        '-----------------------
        Dim Manufacturer As String = ""
        Dim FirmwareVer As String = ""
        Dim ErrCounter As Integer = 0
        Dim TryConnect As Boolean = False

        Do
            TryConnect = False
            Try
                ' An already open port is left as is, so the model is not read again.
                If SerialPort1.IsOpen = False Then

                    SerialPort1.StopBits = StopBits.One
                    ' Even parity here overrides the None set in New; baud rate, data bits and
                    ' timeouts from New still apply.
                    SerialPort1.Parity = Parity.Even
                    SerialPort1.Handshake = IO.Ports.Handshake.None
                    Delay(200)
                    SerialPort1.Open()
                    Delay(200)
                    GetDUTID(Manufacturer, IModel, ISerialNumber, FirmwareVer)
                    IModel = Trim(IModel)
                    ISerialNumber = Trim(ISerialNumber)
                    ' An empty model means the *IDN? reply was empty or had fewer than four comma
                    ' fields.
                    If IModel <> "" Then
                        IConnected = True
                    Else
                        IConnected = False
                    End If
                    ' Spaces are removed and case ignored, so "gds 1102a" matches "GDS-1102A".
                    Select Case Replace(UCase(IModel), " ", "")
                        Case "GDS-1022", "GDS-1042", "GDS-1062", "GDS-1102" 'GDS-1000 series
                            IProductSeries = GDSSerialPort.SeriesName.GDS1000
                        Case "GDS-1062A", "GDS-1102A", "GDS-1152A" ' GDS-1000A series
                            IProductSeries = GDSSerialPort.SeriesName.GDS1000A
                        Case "GDS-2062", "GDS-2102", "GDS-2202",
                        "GDS-2064", "GDS-2104", "GDS-2204" ' GDS-2000 series
                            IProductSeries = GDSSerialPort.SeriesName.GDS2000
                        Case "GDS-806C", "GDS-810C", "GDS-820C", "GDS-840C", "GDS-806S", "GDS-810S", "GDS-820S", "GDS-840S",
                        "GDS-806", "GDS-810", "GDS-820", "GDS-840"
                            IProductSeries = GDSSerialPort.SeriesName.GDS800
                        Case Else

                            ' Any other name containing "DS" is treated as GDS1000; otherwise the
                            ' series is -1 and Connected is False even with a model name.
                            If InStr(IModel, "DS", vbTextCompare) > 0 Then

                                IProductSeries = GDSSerialPort.SeriesName.GDS1000
                            Else
                                IProductSeries = -1
                                IConnected = False
                            End If
                    End Select
                    Delay(100)
                End If
            Catch ex As Exception
                ErrCounter += 1
                ' An UnauthorizedAccessException is retried up to three times after the first try;
                ' an IOException ends Connect without an error; anything else is rethrown.
                If ex.GetType.Name = "UnauthorizedAccessException" And ErrCounter <= 3 Then
                    TryConnect = True
                ElseIf ex.GetType.Name = "IOException" Then
                Else
                    Throw ex
                End If
            End Try
        Loop While TryConnect = True
    End Sub

    Private IProductSeries As Integer = SeriesName.GDS1000
    Private IADFullScale As Integer = 100
    Private IADBaseScale As Integer = -100 'GDS2000 and later model


    Private IConnected As Boolean = False
    ReadOnly Property Connected() As Boolean
        Get
            Return IConnected
        End Get
    End Property

    Property ProductSeries() As Integer
        Get
            Return IProductSeries
        End Get
        Set(ByVal value As Integer)
            IProductSeries = value
        End Set
    End Property

    Private IModel As String = ""
    ReadOnly Property ModelName() As String
        Get
            Return IModel
        End Get
    End Property
    Private ISerialNumber As String = ""
    ReadOnly Property SerialNumber() As String
        Get
            Return ISerialNumber
        End Get
    End Property

    ReadOnly Property ADFullScaleValue() As Integer
        Get
            Return IADFullScale
        End Get
    End Property

    ReadOnly Property ADBaseScaleValue() As Integer
        Get
            Return IADBaseScale
        End Get
    End Property


    'Get Status
    ReadOnly Property IsOpen() As Boolean

        Get
            Return SerialPort1.IsOpen
        End Get
    End Property

    Property PortName() As String
        Get
            Return SerialPort1.PortName
        End Get
        Set(ByVal value As String)
            SerialPort1.PortName = value
        End Set
    End Property

    Public Sub Disconnect()
        Try
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
            IConnected = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub Open()
        SerialPort1.Open()
    End Sub

    Public Sub Close()
        SerialPort1.Close()
    End Sub
    Public Sub Delay(ByVal Delay_mS As Long)
        Dim StartTime As Long, EndTime As Long, Duration As Long

        Try
            '------------get tick frequency
            QueryPerformanceFrequency(PerformFreq)
            '---get start time
            QueryPerformanceCounter(StartTime)
            Do While Duration < Delay_mS
                System.Threading.Thread.Sleep(1)
                ' DoEvents lets the form handle input during every delay, so UI handlers can run
                ' in the middle of a query.
                Application.DoEvents()
                QueryPerformanceCounter(EndTime)
                ' Ticks are converted to milliseconds: 2,000,000 ticks at 10,000,000 per second
                ' give 200.
                Duration = 1000 * (EndTime - StartTime) / PerformFreq
            Loop

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Function SendCMD(ByVal CommandString As String, Optional ByVal Suffix As String = ControlChars.CrLf) As Boolean

        '         Format of binary data

        'Number of points (Example: 8000 points)

        '#3 8000 [yyyyy.....yyyy*](5 bytes if header string =3, otherwise 7 bytes)

        'Format: ( #X [NNNNNiiiii....iiiiii][data binary block][Suffix] ) where:

        '#X => # character indicating binary transfer mode
        'X => length of NNNNN.., ex. 5 in [NNNNN], finger counter of the length of the header string NNNNN
        'NNNNN => length of binary data block in byte, number of points( 8000 points, (2 bytes/point, 16 bits data)) => 16000
        'ex. [16000], A 16000-bytes data block.

        ' Obsoleted: => Data format: normally begins with character # and the second character is a number
        '   which indicates the number of bytes used to designate number of transfer data bytes
        ' Data format: normally begins with # and the second digit represents the number of bytes
        ' used to designate the amount of actual remaining data bytes
        ' i.e: Suppose you send a 8000 points of data via GPIB in binary transfer mode.
        ' It will take 16000 bytes to transfer all the data.
        ' The first 3 bytes transferred are #, 4 and 1. The # is a data pattern itself.
        ' 4 mean that it takes 4 bytes to tell how many bytes of data will be transferred.
        ' The first 4 is 1 to indicate the amount of data bytes is 16,000 bytes.
        Try
            ' A closed port writes nothing and the function returns its default False.
            If SerialPort1.IsOpen Then
                SerialPort1.Write(CommandString & Suffix)
                Return True
            End If
        Catch ex As Exception

            ' Timeouts are not appended to ErrMessage; all failures return False rather than
            ' throwing.
            If ex.GetType.Name <> "TimeoutException" Then ErrMessage.Message = ErrMessage.Message & ex.Message
            Return False
        End Try
    End Function
    Public Function ReadIncomBytes(ByRef InByte() As Byte) As Boolean
        Dim l As Integer
        Try
            ' Only bytes already buffered are read; with none, InByte is left untouched and False
            ' is returned.
            l = SerialPort1.BytesToRead
            If l > 0 Then
                ReDim InByte(l - 1)
                SerialPort1.Read(InByte, 0, l)

                Return True
            Else
                Return False
            End If

        Catch tim As TimeoutException
            ErrMessage.Message = ErrMessage.Message & tim.Message
            Return False
        Catch ex As Exception
            ErrMessage.Message = ErrMessage.Message & ex.Message
            Return False
        End Try
    End Function

    Public Function ReadIncomBytes(ByRef inString As String) As Boolean
        Dim l As Integer
        Try
            l = SerialPort1.BytesToRead
            If l > 0 Then
                ' ReadExisting returns everything buffered, not a single line.
                inString = SerialPort1.ReadExisting()

                Return True
            Else
                Return False
            End If

        Catch tim As TimeoutException
            ErrMessage.Message = ErrMessage.Message & tim.Message
            Return False
        Catch ex As Exception
            ErrMessage.Message = ErrMessage.Message & ex.Message
            Return False
        End Try
    End Function

    Public Function SendQuery(ByVal Command As String, ByRef inbyte() As Byte, Optional ByVal Delay_mS As Long = 10, Optional ByVal BytesMustReceive As Integer = 0, Optional ByVal TimeOut_S As Integer = 1) As Boolean
        Dim l As Integer 'Total numbers of recieved bytes
        Dim StartTime As Long
        Dim SelfCauseTimeOut As Boolean = False 'Timeout flag, in case of isn't stop recieving bytes

        ' Seconds are turned into milliseconds to compare with timeGetTime.
        TimeOut_S *= 1000
        StartTime = timeGetTime
        '---------------------------------------------
        ' sends query
        '---------------------------------------------


        If SendCMD(Command) Then
            Delay(Delay_mS)
            l = SerialPort1.BytesToRead
            ' With the default BytesMustReceive of 0 the loop never runs and only what arrived
            ' after the first delay is read.
            Do Until (l >= BytesMustReceive) Or (SelfCauseTimeOut = True)
                If (timeGetTime - StartTime >= TimeOut_S) Then SelfCauseTimeOut = True Else SelfCauseTimeOut = False
                Delay(Delay_mS)
                l = SerialPort1.BytesToRead

            Loop
            ReadIncomBytes(inbyte)
            ' True only means the command was sent; a timeout still returns True, and with nothing
            ' buffered inbyte is left unchanged.
            Return True
        Else

            Return False
        End If
    End Function

    Public Function SendQuery(ByVal Command As String, ByRef inString As String, Optional ByVal Delay_mS As Long = 10, Optional ByVal EOFChar As Char = ControlChars.Cr, Optional ByVal TimeOut_S As Integer = 1) As Boolean
        Dim Successful As Boolean = False
        Dim StartTime As Long
        Dim tmp As String = ""

        Dim SelfCauseTimeOut As Boolean = False 'Timeout flag, in case of isn't stop recieving bytes

        Try
            TimeOut_S *= 1000
            StartTime = timeGetTime
            '---------------------------------------------
            ' sends query
            '---------------------------------------------


            If SendCMD(Command) Then

                Delay(Delay_mS)
                tmp = SerialPort1.ReadExisting()
                ' Polls until the terminator, a carriage return by default, appears or the timeout
                ' passes.
                Do Until (InStr(tmp, CStr(EOFChar), vbTextCompare) > 0 Or (SelfCauseTimeOut = True))
                    If (timeGetTime - StartTime >= TimeOut_S) Then SelfCauseTimeOut = True Else SelfCauseTimeOut = False
                    Delay(Delay_mS)
                    tmp &= SerialPort1.ReadExisting()
                Loop
                ' One more read collects bytes sent after the terminator, such as a line feed.
                tmp &= SerialPort1.ReadExisting()

                ' A timeout still counts as success and returns the partial text.
                Successful = True

            Else
                Successful = False
            End If
        Catch ex As Exception
            ErrMessage.Message = ErrMessage.Message & ex.Message
            Successful = False
            ' The message is recorded and the exception rethrown, so callers see the failure.
            Throw ex
        End Try
        inString = tmp
        Return Successful
    End Function
    Public Function GetIDN() As String

        Dim Inputstr As String = ""
        ' The query result is ignored; whatever text arrived is returned, possibly empty.
        If Not SerialPort1.IsOpen Then Throw New Exception("Serialport Closed")

        SendQuery("*IDN?", Inputstr)


        Return Inputstr
    End Function
    Public Sub GetDUTID(ByRef Manufacturer As String, ByRef ModelName As String, ByRef SerialNumber As String, ByRef FirmwareVer As String)

        'Format => "Model Number",Serial Number,Firmware level XX.XX
        '         MCS-9840,D302152,V1.01
        'KEITHLEY INSTRUMENTS  MODEL 2430  4146370  A04
        Dim s As String = ""
        Dim sarr() As String

        If Not SerialPort1.IsOpen Then Throw New Exception("Serialport Closed")
        SendQuery("*IDN?", s, 200)
        sarr = Split(s, ",")
        ' Fewer than four comma-separated fields clears all four outputs.
        If Not sarr Is Nothing AndAlso UBound(sarr) >= 3 Then
            Manufacturer = Trim(sarr(0))
            ModelName = Trim(sarr(1))
            SerialNumber = Trim(sarr(2))
            FirmwareVer = Trim(sarr(3))
        Else
            Manufacturer = ""
            ModelName = ""
            SerialNumber = ""
            FirmwareVer = ""
        End If
    End Sub

    Public Function GetVoltScale(Optional ByVal CH As Integer = 1) As Double
        If Not SerialPort1.IsOpen Then Throw New Exception("Serialport Closed")
        Try

            ' Discarding pending input makes ReadLine return the reply to this query, not an
            ' earlier one.
            Dim ClearBufferInput As String = SerialPort1.ReadExisting()
            SerialPort1.Write("Channel" & CH.ToString & ":Scale?" & vbCrLf)
            System.Windows.Forms.Application.DoEvents()
            ' ReadLine waits for a newline up to ReadTimeout (1000 ms) and throws TimeoutException
            ' otherwise, which is rethrown.
            ClearBufferInput = SerialPort1.ReadLine()

            ' Val returns 0 for a reply that does not start with a number.
            Return Val(ClearBufferInput)
        Catch ex As Exception


            Throw ex
        End Try

    End Function

    Public Function GetVoltOffset(Optional ByVal CH As Integer = 1) As Double
        If Not SerialPort1.IsOpen Then Throw New Exception("Serialport Closed")
        Try

            Dim ClearBufferInput As String = SerialPort1.ReadExisting()
            SerialPort1.Write("Channel" & CH.ToString & ":offset?" & vbCrLf)
            System.Windows.Forms.Application.DoEvents()
            ClearBufferInput = SerialPort1.ReadLine()

            Return Val(ClearBufferInput)
        Catch ex As Exception


            Throw ex
        End Try

    End Function
    Public Function GetTimebase() As Double
        If Not SerialPort1.IsOpen Then Throw New Exception("Serialport Closed")
        Try

            Dim ClearBufferInput As String = SerialPort1.ReadExisting()
            SerialPort1.Write("Timebase:Scale?" & vbCrLf)
            System.Windows.Forms.Application.DoEvents()
            ClearBufferInput = SerialPort1.ReadLine()

            Return Val(ClearBufferInput)
        Catch ex As Exception


            Throw ex
        End Try

    End Function
    Public Function GetMeasVpp() As Double
        If Not SerialPort1.IsOpen Then Throw New Exception("Serialport Closed")
        Try

            Dim ClearBufferInput As String = SerialPort1.ReadExisting()
            SerialPort1.Write("MEASure:VPP?" & vbCrLf)
            System.Windows.Forms.Application.DoEvents()
            ClearBufferInput = SerialPort1.ReadLine()

            Return Val(ClearBufferInput)
        Catch ex As Exception


            Throw ex
        End Try

    End Function

    Public Sub SetMeasChannel(Optional ByVal CH As Integer = 1)
        If Not SerialPort1.IsOpen Then Throw New Exception("Serialport Closed")
        Try

            SerialPort1.ReadExisting()
            ' No reply is read here; pending input is only discarded beforehand.
            SerialPort1.Write("MEASure:SOURce " & CH.ToString & vbCrLf)
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub ReadWave(ByRef WaveData() As Integer, ByRef SampleRate As Single, Optional ByVal CH As Integer = 1)
        Dim HeaderLength As Integer
        Dim LengthDigits As Integer
        Dim Temp(1) As Byte
        Dim RateBytes() As Byte
        Dim StartTime As Long
        Dim Length As Integer
        Dim tmp As String
        Dim k As Integer
        Dim SelfCauseTimeOut As Boolean = False 'Timeout flag, in case of isn't stop recieving bytes

        RateBytes = New Byte(3) {}
        Length = 0
        tmp = ""
        ' Nothing of an earlier capture is parsed again.
        RdByte = New Byte() {}
        Try
            'Refresh read buffer
            Select Case ProductSeries

                ' GDS3000 and -1 send no length command.
                Case SeriesName.GDS1000
                    SerialPort1.Write(":ACQuire:LENGth 0" & vbCrLf)
                Case SeriesName.GDS1000A
                    SerialPort1.Write(":ACQuire:LENGth 0" & vbCrLf)

                Case SeriesName.GDS2000
                    SerialPort1.Write(":ACQuire:LENGth 1" & vbCrLf)
                Case SeriesName.GDS800

                    SerialPort1.Write(":ACQuire:LENGth 3" & vbCrLf)

            End Select
            Delay(100)
            inBytes = SerialPort1.BytesToRead
            ' With nothing pending inBytes is 0, which gives an empty array and a zero-length
            ' read; this drains leftover replies before the memory query.
            Dim ClearBuffer(inBytes - 1) As Byte
            SerialPort1.Read(ClearBuffer, 0, inBytes)
            SerialPort1.Write(":ACQuire" & CH.ToString & ":MEMory?" & vbCrLf)
            System.Windows.Forms.Application.DoEvents()
            Delay(50)
            Dim TotalReadBytes As Integer = 0
            Dim i As Integer = 0
            StartTime = timeGetTime
            k = 0
            Do

                Delay(200)
                inBytes = SerialPort1.BytesToRead
                If inBytes > 0 Then
                    TotalReadBytes += inBytes

                    ReDim ClearBuffer(inBytes - 1)
                    SerialPort1.Read(ClearBuffer, 0, inBytes)
                    ' i is 0 only on the first chunk, so the header is parsed once and must arrive
                    ' whole in that first chunk.
                    If i = 0 Then
                        LengthDigits = Val(Chr(ClearBuffer(1)))
                        ' The reply starts with "#", one digit LengthDigits, then LengthDigits
                        ' length digits; Length counts eight non-sample bytes, the first four
                        ' holding the sample rate, so samples begin at HeaderLength = 2 +
                        ' LengthDigits + 8. Example: "#42008" gives LengthDigits = 4, Length =
                        ' 2008, 1000 points, HeaderLength 14 and a 2014-byte buffer.
                        HeaderLength = 2 + LengthDigits + 4 + 1 + 3
                        For k = 2 To LengthDigits + 2 - 1
                            tmp = tmp & Chr(ClearBuffer(k))
                        Next
                        Length = Val(tmp)
                        ' Each sample is two bytes, so the eight non-sample bytes are removed
                        ' before halving.
                        TPointCount = (Length - 8) / 2
                        ReDim RdByte(HeaderLength + TPointCount * 2 - 1)
                    End If
                    For k = 0 To UBound(ClearBuffer)
                        RdByte(i) = ClearBuffer(k)
                        i += 1
                    Next
                End If
                Dim CurTime As Long
                CurTime = timeGetTime
                Debug.Print("讀回 => " & TotalReadBytes & " / " & RdByte.Length)
                If Math.Abs(CurTime - StartTime) > 30000 Then
                    Debug.Print("共執迴圈 " & k & " 次 , " & Math.Abs(CurTime - StartTime))
                    SelfCauseTimeOut = True
                End If
                k += 1
                ' Polling goes on until the reply has begun and then stops coming.
            Loop Until ((inBytes = 0 And i > 0) Or SelfCauseTimeOut = True)

            'Least point count = 1<---Get only least 1st point for Error values
            If TPointCount < 1 Then TPointCount = 1
            ReDim RawData(TPointCount - 1)

            ' The guard below stops once RawData is full, so trailing bytes are ignored.
            For k = HeaderLength To UBound(RdByte) - 1 Step 2
                If CInt((k - HeaderLength) / 2) > UBound(RawData) Then
                    Exit For
                End If
                ' Samples arrive high byte first; swapping them gives the little-endian order
                ' BitConverter reads on Windows.
                Temp(0) = RdByte(k + 1)
                Temp(1) = RdByte(k)
                RawData((k - HeaderLength) / 2) = BitConverter.ToInt16(Temp, 0)
            Next

            Dim RateFirst As Integer = 2 + LengthDigits
            Dim RateLast As Integer = RateFirst + 3

            ' The four sample-rate bytes follow the length digits high byte first; filling
            ' RateBytes backwards turns them into a little-endian Single.
            For k = RateFirst To RateLast
                RateBytes(RateLast - k) = RdByte(k)
            Next
            ReDim WaveData(TPointCount - 1)
            If Not WaveData Is Nothing Then
                GetDisplayPoints(WaveData)
            End If
            SampleRate = BitConverter.ToSingle(RateBytes, 0)

        Catch ex As Exception
            ' Errors whose message contains this text are dropped silently; all others go to a
            ' message box. ReadWave never rethrows; WaveData is cleared, so the caller sees that no
            ' capture was read.
            If InStr(ex.Message, "作業逾時", vbTextCompare) = 0 Then
                MessageBox.Show(ex.Message)
            End If
            WaveData = Nothing


        End Try

    End Sub
    Private Sub GetDisplayPoints(ByRef DisplayPoints() As Integer)
        'Even number
        Dim HorDisplayDots As Integer = 250
        ' Assigning the division to an Integer rounds half to even rather than truncating.
        HorDisplayDots = TPointCount / 2

        ' With an even count the window runs from 0 to TPointCount and is clamped to the last
        ' RawData index, so the whole capture is copied. Example: 1000 points give 500 - 500 = 0
        ' to 1000, clamped to 999.
        Dim StartPtr As Integer = HorDisplayDots - Int((UBound(DisplayPoints) + 1) / 2)
        Dim EndPtr As Integer = HorDisplayDots + Int((UBound(DisplayPoints) + 1) / 2)
        Dim i As Integer

        If StartPtr < 0 Then StartPtr = 0
        If EndPtr > UBound(RawData) Then EndPtr = UBound(RawData)
        For i = StartPtr To EndPtr
            DisplayPoints(i - StartPtr) = RawData(i)
        Next


    End Sub

    Public Sub New()
        MyBase.New()
        'Configuration the default port & setting
        SerialPort1.BaudRate = 19200
        SerialPort1.DataBits = 8
        SerialPort1.StopBits = StopBits.One
        SerialPort1.Parity = Parity.None
        SerialPort1.Handshake = IO.Ports.Handshake.None
        SerialPort1.ReadBufferSize = 32000
        SerialPort1.WriteBufferSize = 1024
        SerialPort1.ReadTimeout = 1000
        SerialPort1.WriteTimeout = 1000

    End Sub
    Private Sub GDSSerialPort_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If SerialPort1 IsNot Nothing Then SerialPort1.Dispose()
    End Sub
End Class
