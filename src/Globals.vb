Option Compare Text

Imports NationalInstruments.NI4882
Imports System.IO.Ports

Module Globals

    Public ActiveForm1 As Form1
    ' Generic variable definition to note to the program that the user
    ' has clicked the left mouse button
    Public MouseLeftDownFlag As Boolean

    '---------------------------------------------------
    ' Common program-wide variables
    '---------------------------------------------------

    ' Constant value - Data Point Value for "Blank"
    Public Const BlankPointValue As Double = -9999

    ' Grid variables and preference settings
    Public XSubGridlineSpacing, YSubGridlineSpacing, XGridlineSpacing As Double
    Public YGridlineSpacing As Double
    Public XGridlineAuto, YGridlineAuto As Boolean
    Public XGridlineVisible, YGridlineVisible As Boolean
    Public XSubGridlineVisible As Boolean
    Public YSubGridlineVisible As Boolean
    Public GridBackgroundColor, GridPrimaryColor As Color
    Public GridSecondaryColor As Color

    '-------------------------------------------------
    ' Instrument Control Variables used in these modules
    ' These variables are used by all calls sent from the divers
    ' throughout the program.
    '-------------------------------------------------
    Public MyComPortList() As String
    Public MyCOMPortCount As Integer
    Public InterruptSend As Boolean
    Public SendOutWaveStartPoint, SendOutWaveStopPoint As Long
    Public SendToMemoryAddress As Long
    Public SelectedInterface As String
    Public AFGGPIBDescript, AFGUSBDescript As String
    Public isSendOut As Boolean ' Boolean varable to cmdance with sending to screen
    Public ReadSendOK As Boolean ' Boolean variable to deal with the communications send and reading
    Public SelectChannel As String
    Public SampRateMax As Single
    Public DisplaySamplingRate As Double

    ' For high-resolution timer on windows...
    Declare Function timeGetTime Lib "winmm.dll" () As UInteger

    'Delay
    '--------------
    'Delays the program for Delay_mS mS.
    'Call by calling Delay(1000) for 1 second delay.
    '--------------
    Public Sub Delay(ByVal Delay_mS As Long)
        ' A zero or negative delay returns at once.
        If Delay_mS <= 0 Then Exit Sub

        Try
            Dim TimerTime As Long = timeGetTime()
            Dim TimeDiff As Long

            Do
                ' DoEvents lets the form keep handling input during the wait, so event handlers
                ' can run before Delay returns.
                System.Threading.Thread.Sleep(1)
                Application.DoEvents()
                TimeDiff = timeGetTime() - TimerTime
                ' A negative difference is treated as a wrap of the 32-bit millisecond counter and
                ' shifted up by 2^32.
                If (TimeDiff < 0) Then TimeDiff += 4294967296
            Loop Until TimeDiff >= Delay_mS

        Catch Ex As Exception
            Throw Ex
        End Try

    End Sub

    'Interpolate Between values
    Public Function InterpolateY _
    (ByRef X1 As Double, ByRef Y1 As Double, _
    ByRef X2 As Double, ByRef Y2 As Double, _
    ByRef X As Double) As Double

        ' Straight-line value through (X1, Y1) and (X2, Y2). Example: (0, 0) and (10, 5) at X = 4
        ' gives 2. Equal X1 and X2 divide by zero, giving Infinity or NaN rather than an error.
        InterpolateY = (Y2 - Y1) / (X2 - X1) * (X - X1) + Y1

    End Function

    ' Returns a list of com ports that are available
    ' Uses one parameter, a string array of port names
    Public Function ListComPorts(ByRef PortNameList() As String) As Boolean
        'Use the following VB.Net statement to check for com ports
        MyCOMPortCount = My.Computer.Ports.SerialPortNames.Count
        ' Also sets the shared MyCOMPortCount. With no ports, PortNameList is left untouched and
        ' the result is False.
        If MyCOMPortCount > 0 Then
            ReDim PortNameList(MyCOMPortCount - 1)
            For x As Integer = 0 To MyCOMPortCount - 1
                PortNameList(x) = My.Computer.Ports.SerialPortNames.Item(x)
            Next
            ListComPorts = True
        Else
            ListComPorts = False
        End If
    End Function

    Public AFGCOMPortName As String
    Public CopyPts() As Double
    Public DefaultPoints As Double
    Public DefaultFormSize As Size
    Public DefaultVpp As Double
    Public HiLevel As Double
    Public LoLevel As Double
    Public ZeroLevel As Double
    Public afgselectvalue As dlgSelectAFG

    ''' <summary>
    ''' Draws a grid of Divisions by Divisions over the EditLeft/EditTop/EditWidth/EditHeight window and
    ''' the Wave points as steps into Canvas, then copies the bitmap onto G when one is given.
    ''' </summary>
    Public Sub DrawGridWave(ByVal Canvas As MyCanvas, ByVal G As Graphics, ByVal PixWidth As Integer, ByVal PixHeight As Integer, ByVal EditLeft As Double, ByVal EditTop As Double, ByVal EditWidth As Double, ByVal EditHeight As Double, ByVal Wave() As Double, ByVal BackColor As Color, ByVal Divisions As Integer)
        Dim i As Integer, x As Double, y As Double
        Dim pn As New Pen(GridPrimaryColor)
        Canvas.CustomLeft = EditLeft - EditWidth * 0.05
        Canvas.CustomTop = EditTop + EditHeight * 0.05
        Canvas.CustomWidth = EditWidth * 1.1
        Canvas.CustomHeight = -EditHeight * 1.1
        Canvas.MyGraphic.Clear(BackColor)
        Canvas.MyGraphic.FillRectangle(New SolidBrush(GridBackgroundColor), Canvas.CXtoPix(EditLeft), Canvas.CYtoPix(EditTop), Canvas.CWtoPix(EditWidth), Canvas.CHtoPix(EditHeight))
        For i = 0 To Divisions
            x = EditLeft + i * EditWidth / Divisions
            y = EditTop - i * EditHeight / Divisions
            Canvas.MyGraphic.DrawLine(pn, Canvas.CXtoPix(x), Canvas.CYtoPix(EditTop), Canvas.CXtoPix(x), Canvas.CYtoPix(EditTop - EditHeight))
            Canvas.MyGraphic.DrawLine(pn, Canvas.CXtoPix(EditLeft), Canvas.CYtoPix(y), Canvas.CXtoPix(EditLeft + EditWidth), Canvas.CYtoPix(y))
        Next
        Dim Steps(Math.Min(UBound(Wave), CInt(EditWidth)) * 2 + 1) As PointF
        For i = 0 To UBound(Steps) \ 2
            Steps(i * 2) = New PointF(Canvas.CXtoPix(EditLeft + i), Canvas.CYtoPix(Wave(i)))
            Steps(i * 2 + 1) = New PointF(Canvas.CXtoPix(EditLeft + i + 1), Canvas.CYtoPix(Wave(i)))
        Next
        Canvas.MyGraphic.DrawLines(Pens.Red, Steps)
        If G IsNot Nothing Then G.DrawImage(Canvas.Mybmp, 0, 0)
    End Sub
End Module
Public Class UndoRecord
    Public WavePoints() As Double
    Public EditWidth As Double
    Public EditHeight As Double
    Public EditTop As Double
    Public EditLeft As Double
    Public EndPosition As Integer
    Public InsertPosition As Integer
    Sub New()
        ' ReDim takes an upper bound, so DefaultPoints = 1000 gives 1001 points (indices 0 to
        ' 1000). DefaultPoints must be set before any UndoRecord is created.
        ReDim WavePoints(DefaultPoints)
    End Sub
End Class

''' <summary>
''' The shapes of dlgWaveformSetting.cboWaveform, as its item indexes.
''' </summary>
Public Enum WaveForms
    Sine = 0
    Triangle
    Square
    Ramps
    Sinc
    ExpRise
    ExpFall
    NormalNoise
    GaussianNoise
    RayleighNoise
    DCpulse
End Enum
