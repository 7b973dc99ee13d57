' A dialog that sets an instrument's arbitrary-waveform sample rate. When it is shown, it opens a
' link over COM or GPIB, depending on SelectedInterface, and tries up to three times. While the
' user edits, the value is capped to SampRateMax, scaled for the chosen unit. OK converts the
' value to samples per second, sends it as an ARB:RATE command and copies it to
' ActiveForm1.SampleRate. Closing the form always disconnects. Option Compare Text makes the unit
' string comparisons case-insensitive.
Option Compare Text

Imports NationalInstruments.NI4882
Imports System.Text
Imports System.Globalization

Public Class dlgSetDUTSampleRate

    'AFG connect
    Dim AFG As Object
    ''' <summary>
    ''' Only Connect changes this flag, and SetRate sends nothing while it is False.
    ''' </summary>
    Dim AFGIsConnected As Boolean = False
    ''' <summary>
    ''' Holds the cursor that was in place before the wait cursor, so it can be put back after
    ''' connecting or sending.
    ''' </summary>
    Dim cu As Cursor = Me.Cursor

    ''' <summary>
    ''' SetRate catches its own errors, so the dialog still closes with OK when nothing was sent.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        SetRate()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Connect()

        AFGIsConnected = False

        'connect to AFG
        Select Case SelectedInterface
            ' RS232 and USB both go through the COM-port object; only GPIB uses an address.
            Case "RS232", "USB"
                AFG = New AFGCOM
                AFG.PortName = AFGCOMPortName
            Case "GPIB"
                AFG = New AFGGPIB
                AFG.PrimaryAddress = AFGGPIBDescript
        End Select

        Try
            InterruptSend = False

            cu = Me.Cursor
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the blocking connect attempts start.
            Application.DoEvents()

            Dim count As Integer

            count = 0
            ' Up to three attempts; a thrown exception counts as a failed attempt like a False
            ' return. After three failures AFGIsConnected stays False and the error is shown.
            Do Until (AFGIsConnected Or count >= 3)
                Try
                    If AFG.connect() Then
                        AFGIsConnected = True
                    Else
                        AFGIsConnected = False
                        count = count + 1
                    End If
                Catch ex As Exception
                    AFGIsConnected = False
                    count = count + 1
                End Try
            Loop
            If Not AFGIsConnected Then MsgBox("Connected Error!")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Cursor = cu
        End Try

    End Sub


    Private Sub Disconnect()

        AFG.disconnect()
        AFGIsConnected = False

    End Sub

    Private Sub SetRate()

        Dim sampRate As Double

        Try

            If AFGIsConnected Then

                ' The Decimal value is turned into text and parsed back as a Double using the
                ' current culture.
                sampRate = Double.Parse(CStr(nupdnSamplerate.Value), System.Globalization.NumberStyles.Any)

                ' Sa/s has no case here, so that value is sent unscaled. Example: 2.5 with MSa/s
                ' becomes 2500000.
                Select Case UCase$(cboFreqUnit.Text)
                    Case "MSA/S"
                        sampRate = sampRate * 1000000.0#
                    Case "KSA/S"
                        sampRate = sampRate * 1000.0#
                End Select

                ' With no channel selected, the command goes to channel 1. Otherwise SelectChannel
                ' is prefixed as-is, so it must already end with the separator, e.g. "SOURce2:"
                ' gives "SOURce2:ARB:RATE 2500000".
                If SelectChannel = "" Then
                    AFG.sendcmd("SOURce1:ARB:RATE " & sampRate)
                Else
                    AFG.sendcmd(SelectChannel & "ARB:RATE " & sampRate)
                End If

                Delay(300)

                ' Reached only if sendcmd did not throw, so the form keeps its old rate when
                ' sending fails.
                ActiveForm1.SampleRate = sampRate

            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Error")
        Finally
            Me.Cursor = cu
        End Try

    End Sub

    ''' <summary>
    ''' Runs for OK, Cancel and the close box alike.
    ''' </summary>
    Private Sub dlgSetDUTSampleRate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Disconnect()
    End Sub

    ''' <summary>
    ''' Connecting here rather than in Load means the dialog is already visible while the attempts
    ''' run.
    ''' </summary>
    Private Sub dlgSetDUTSampleRate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try
            Connect()
            Delay(300)
        Catch ex As Exception
            MsgBox("Connected Error!")
        End Try

    End Sub

    Private Sub dlgSetDUTSampleRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Changing the index from none to 0 raises SelectedIndexChanged, so the starting value is
        ' capped at once.
        cboFreqUnit.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Uses the same capping rule as nupdnSamplerate_ValueChanged.
    ''' </summary>
    Private Sub txtMSRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case UCase(cboFreqUnit.Text)
            Case "MSA/S"
                If (System.Convert.ToSingle(nupdnSamplerate.Value) > (SampRateMax)) Then
                    nupdnSamplerate.Value = CDec(SampRateMax)
                End If
            Case "KSA/S"
                If (System.Convert.ToSingle(nupdnSamplerate.Value) > (SampRateMax * 1000.0!)) Then
                    nupdnSamplerate.Value = CDec(SampRateMax * 1000.0!)
                End If
            Case "SA/S"
                If (System.Convert.ToDouble(nupdnSamplerate.Value) > (SampRateMax * 1000000.0#)) Then
                    nupdnSamplerate.Value = CDec(SampRateMax * 1000000.0#)
                End If
        End Select
    End Sub


    Private Sub cboUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFreqUnit.SelectedIndexChanged
        ' The limit of the new unit applies to the number already there.
        nupdnSamplerate_ValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' SampRateMax is in MSa/s and is scaled by 1000 for kSa/s and by 1000000 for Sa/s. Example: a
    ''' SampRateMax of 250 caps kSa/s at 250000. Setting Value raises this event again, and that
    ''' pass finds the value within the limit.
    ''' </summary>
    Private Sub nupdnSamplerate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnSamplerate.ValueChanged
        Select Case UCase(cboFreqUnit.Text)
            Case "MSA/S"
                If (System.Convert.ToSingle(nupdnSamplerate.Value) > (SampRateMax)) Then
                    nupdnSamplerate.Value = CDec(SampRateMax)
                End If
            Case "KSA/S"
                If (System.Convert.ToSingle(nupdnSamplerate.Value) > (SampRateMax * 1000.0!)) Then
                    nupdnSamplerate.Value = CDec(SampRateMax * 1000.0!)
                End If
            Case "SA/S"
                If (System.Convert.ToDouble(nupdnSamplerate.Value) > (SampRateMax * 1000000.0#)) Then
                    nupdnSamplerate.Value = CDec(SampRateMax * 1000000.0#)
                End If
        End Select
    End Sub

End Class
