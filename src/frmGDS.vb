' Reads a waveform from an oscilloscope over a serial port and shows it so it can be inserted into
' the active editing form. The Shown handler fills the port list, Connect probes one port or all
' of them, Capture reads the chosen channel into WaveInt and scales it into GDSWave, and Insert
' hands GDSWave to ActiveForm1. GDSFound gates capture, and the Edit* fields set the window that
' picWave_Paint draws. Option Compare Text makes string comparisons case-insensitive, so a saved
' port name matches a listed one whatever its case.
Option Compare Text
Option Explicit On
Public Class frmGDS

    Dim GDS As New GDSSerialPort
    Dim SerialPorts() As String
    Dim PortCount As Integer
    Dim GDSCanvas As MyCanvas
    Dim GDSGraphic As Graphics
    ''' <summary>
    ''' Starts as a single zero so painting has an array to draw before any capture.
    ''' </summary>
    Dim GDSWave() As Double = New Double() {0}
    Dim WaveInt() As Integer
    Dim WaveDbl() As Double
    Dim SampleRate As Single
    Dim Channel As Integer = 1
    Dim GDSFound As Boolean = False

    Dim EditLeft As Double = 0
    ''' <summary>
    ''' The vertical window runs from DefaultVpp down through a height of 2 * DefaultVpp, which fits
    ''' the scaled capture range of -DefaultVpp to +DefaultVpp.
    ''' </summary>
    Dim EditTop As Double = DefaultVpp
    ''' <summary>
    ''' Replaced on each capture by the point count rounded to a multiple of ten.
    ''' </summary>
    Dim EditWidth As Double = 3200
    Dim EditHeight As Double = 2 * DefaultVpp

    Private Sub frmGDS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Debug.Print("GDS Activated")
        ' Turns the MDI parent's functions off while this form is active and back on when it
        ' deactivates.
        mdiMain.GDSNoUseFunEnable(False)
    End Sub

    Private Sub frmGDS_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Debug.Print("GDS Deactivate")
        mdiMain.GDSNoUseFunEnable(True)
    End Sub

    Private Sub frmGDS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Repainting the form also forces the wave box to repaint.
        picWave.Invalidate()
    End Sub

    Private Sub picWave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picWave.Paint
        Dim sWidth As Integer = 2
        ' The canvas is rebuilt on every paint, so its coordinate mapping always follows the box's
        ' current client size.
        GDSCanvas = New MyCanvas(picWave.ClientSize.Width, picWave.ClientSize.Height, picWave.BackColor)
        DrawGridWave(GDSCanvas, e.Graphics, picWave.ClientSize.Width, picWave.ClientSize.Height, EditLeft, EditTop, EditWidth, EditHeight, GDSWave, Me.BackColor, 20)
        Using BluePen As New Pen(Color.Blue, sWidth)
            ' The blue box spans the middle half of the edit width, from 25% to 75%, and the full
            ' edit height.
            e.Graphics.DrawRectangle(BluePen, GDSCanvas.CXtoPix(EditWidth * 0.25), GDSCanvas.CYtoPix(EditTop), CType(GDSCanvas.CWtoPix(EditWidth) * 0.5, Integer), GDSCanvas.CHtoPix(EditHeight))
        End Using
    End Sub

    Private Sub frmGDS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        picWave.Location = New Point(0, 0)
        Me.MdiParent = mdiMain
        Me.WindowState = FormWindowState.Maximized
        GDS.ProductSeries = GDSSerialPort.SeriesName.GDS2000
        chkConnect.ForeColor = Color.Blue
        btnCapture.Enabled = False
        btnInsert.Enabled = False
        lblDSOPeriod.Text = ""
        lblGetPts.Text = ""
        lblAFGRate.Text = ""
        lblTotalPeriod.Text = ""
        Dim i As Integer
        ' With no ports the list stays empty and gets no AUTO entry. Connect then finds an empty
        ' selection, loops over nothing and reports that nothing was found.
        PortCount = My.Computer.Ports.SerialPortNames.Count
        If PortCount > 0 Then
            ReDim Preserve SerialPorts(PortCount - 1)
            For i = 0 To PortCount - 1
                SerialPorts(i) = My.Computer.Ports.SerialPortNames(i)
                cboPort.Items.Add(My.Computer.Ports.SerialPortNames(i))
                ' Preselects the port that was last saved by a successful connect.
                If cboPort.Items(i) = My.Settings.GDSPortName Then
                    cboPort.Text = CType(cboPort.Items(i), String)
                End If
            Next
            ' AUTO is added last. It is the default when the saved port is not present.
            cboPort.Items.Add("AUTO")
            If cboPort.Text = "" Then
                cboPort.Text = "AUTO"
            End If
        End If
    End Sub


    Private Sub frmGDS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Any exception during teardown is swallowed, so it cannot stop the form from closing.
            If GDS.IsOpen Then
                GDS.Close()
            End If
            GDS.SerialPort1 = Nothing
            GDS.Dispose()
            GDS = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmGDS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A checkbox click changes Checked before the Click handler runs. This handler therefore
    ''' updates the caption and button first, and it runs again when chkConnect_Click unchecks the
    ''' box after a failed probe. That second run is what resets the caption to Connect.
    ''' </summary>
    Private Sub chkConnect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConnect.CheckedChanged
        Try
            If chkConnect.Checked = True Then
                chkConnect.ForeColor = Color.Red
                chkConnect.Text = "Disconnect"
                btnCapture.Enabled = True
            Else
                chkConnect.ForeColor = Color.Blue
                chkConnect.Text = "Connect"
                btnCapture.Enabled = False
                If GDS.IsOpen Then
                    GDS.Disconnect()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub chkConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConnect.Click
        Dim i As Integer
        ' The checkbox stays disabled during probing so a second click cannot start another
        ' connect while ports are being opened.
        chkConnect.Enabled = False
        btnCapture.Enabled = False
        If chkConnect.Checked = True Then
            Try
                ' A named port is probed alone. An empty selection or AUTO falls through to
                ' scanning every listed port.
                If (Trim(CType(cboPort.SelectedItem, String)) <> "") And (UCase(Trim(CType(cboPort.SelectedItem, String))) <> "AUTO") Then
                    GDS.PortName = CType(cboPort.SelectedItem, String)
                    If Not GDS.IsOpen Then
                        GDS.Connect()
                        ' A port counts as the scope only when the reported model name contains
                        ' GDS, in any case. Otherwise the port is closed so the next probe can use
                        ' the object.
                        If InStr(GDS.ModelName, "GDS", CompareMethod.Text) > 0 Then
                            GDSFound = True
                            ' Saving the port means the next Shown preselects it.
                            My.Settings.GDSPortName = GDS.PortName
                            My.Settings.Save()
                            My.Settings.Reload()
                            cboPort.Text = My.Settings.GDSPortName
                        Else
                            GDSFound = False
                            GDS.Close()
                        End If
                    End If
                Else
                    For i = 0 To cboPort.Items.Count - 1

                        If Trim(UCase(cboPort.Items(i))) <> "AUTO" Then
                            GDS.PortName = CType(cboPort.Items(i), String)
                            If Not GDS.IsOpen Then
                                GDS.Connect()
                                If InStr(GDS.ModelName, "GDS", CompareMethod.Text) > 0 Then
                                    GDSFound = True
                                    My.Settings.GDSPortName = GDS.PortName
                                    My.Settings.Save()
                                    My.Settings.Reload()
                                    cboPort.Text = My.Settings.GDSPortName
                                    ' The scan stops at the first port that answers as a GDS.
                                    Exit For
                                Else
                                    GDSFound = False
                                    GDS.Close()
                                End If
                            End If
                        End If
                    Next
                End If
                If GDSFound = False Then
                    chkConnect.Checked = False
                    MsgBox(" GDS oscilloscope not found!", MsgBoxStyle.Exclamation)
                Else
                    btnCapture.Enabled = True
                End If
            Catch ex As Exception
                chkConnect.Checked = False
                MsgBox(ex.ToString)
            Finally
                chkConnect.Enabled = True
            End Try
        End If
        ' When the box was being unchecked, nothing is probed here. Disconnecting is done in
        ' CheckedChanged.
        chkConnect.Enabled = True
    End Sub

    Private Sub chkConnect_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConnect.ClientSizeChanged

    End Sub

    Private Sub btnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCapture.Click
        If Not GDSFound Then Return
        Try
            Dim lenData As Integer
            Dim i As Integer
            Dim dsoPeriod As Double
            Dim singleTracePeriod As Double
            Dim totalTracePeriod As Double
            Dim afgSampleRate As Double

            Me.Cursor = Cursors.WaitCursor
            GDS.ReadWave(WaveInt, SampleRate, Channel)

            ' Needs at least two samples. A null array or a single point disables Insert.
            If Not WaveInt Is Nothing AndAlso UBound(WaveInt) > 0 Then
                dsoPeriod = GDS.GetTimebase * 10
                ReDim GDSWave(UBound(WaveInt))
                ' The width is rounded to a multiple of ten. For example, an upper bound of 4005
                ' gives 400.5, CType rounds it to 400, and the result is 4000.
                EditWidth = CType(UBound(WaveInt) / 10, Integer) * 10
                For i = 0 To UBound(WaveInt)
                    ' Raw samples of ±100 map to ±DefaultVpp. For example, 50 becomes 0.5 *
                    ' DefaultVpp.
                    GDSWave(i) = WaveInt(i) / 100 * DefaultVpp
                Next
                ' Diplay the period and the timebase and the sample rate
                singleTracePeriod = GDS.GetTimebase()
                ' The total span is 20 timebase units. For example, a timebase of 0.0005 shows as
                ' 500uS, and the total of 0.01 shows as 10mS.
                totalTracePeriod = singleTracePeriod * 20
                Select Case singleTracePeriod
                    Case Is < 0.000001
                        lblDSOPeriod.Text = (singleTracePeriod * 1000000000) & "nS"
                    Case Is < 0.001
                        lblDSOPeriod.Text = (singleTracePeriod * 1000000.0) & "uS"
                    Case Is < 1.0
                        lblDSOPeriod.Text = (singleTracePeriod * 1000.0) & "mS"
                    Case Else
                        lblDSOPeriod.Text = singleTracePeriod & "S"
                End Select
                Select Case totalTracePeriod
                    Case Is < 0.000001
                        lblTotalPeriod.Text = (totalTracePeriod * 1000000000) & "nS"
                    Case Is < 0.001
                        lblTotalPeriod.Text = (totalTracePeriod * 1000000.0) & "uS"
                    Case Is < 1.0
                        lblTotalPeriod.Text = (totalTracePeriod * 1000.0) & "mS"
                    Case Else
                        lblTotalPeriod.Text = totalTracePeriod & "S"
                End Select
                lenData = WaveInt.Length
                ' This is the rate needed to play all captured points over the total span. For
                ' example, 10000 points over 0.01 s gives 1,000,000, shown as 1.0MSa/s.
                afgSampleRate = lenData / totalTracePeriod

                Select Case afgSampleRate
                    Case Is > 200000000 'FGX500 MAXIMUM SAMPLE RATE is 200MSa/s 
                        lblAFGRate.Text = Format((afgSampleRate / 1000000.0), "#,##0.0#####") & "MSa/s" & vbNewLine & "Over Range" & vbNewLine & "(Max: 200MSa/s)"
                    Case Is >= 1000000
                        lblAFGRate.Text = Format((afgSampleRate / 1000000.0), "#,##0.0#####") & "MSa/s"
                    Case Is >= 1000.0
                        lblAFGRate.Text = Format((afgSampleRate / 1000.0), "#,##0.0#####") & "KSa/s"
                    Case Else
                        lblAFGRate.Text = Format((afgSampleRate), "#,##0.0#####") & "Sa/s"
                End Select
                lblGetPts.Text = Format(lenData, "#,##0")
                btnInsert.Enabled = True
            Else
                btnInsert.Enabled = False
                lblDSOPeriod.Text = ""
            End If
            ' Debug output of the measured Vpp only. It does not affect the display.
            Debug.Print(GDS.GetMeasVpp())
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Me.Cursor = Cursors.Default
            ' Invalidating the form also repaints picWave through frmGDS_Paint, which shows the
            ' new GDSWave and EditWidth.
            Me.Invalidate()
        End Try
    End Sub

    Private Sub frmGDS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting index 0 raises SelectedIndexChanged, so Channel is set from the first entry
        ' when the form loads.
        cboChannel.SelectedIndex = 0
    End Sub

    Private Sub cboChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChannel.SelectedIndexChanged
        ' Non-numeric text leaves Channel at its previous value, which starts at 1.
        If IsNumeric(cboChannel.Text) Then
            Channel = CType(Val(cboChannel.Text), Integer)
        End If
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        If WaveInt Is Nothing Then Return
        ' The scaled capture is copied into the active form first, then an undo point is saved and
        ' the form is redrawn.
        ActiveForm1.FillPointToWaveArray(GDSWave)
        ActiveForm1.SaveToUndo()
        ActiveForm1.RedrawForm(True)
    End Sub

    Private Sub cboPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPort.SelectedIndexChanged

    End Sub

    Private Sub lblDSOPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDSOPeriod.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub picWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picWave.Click

    End Sub


End Class
