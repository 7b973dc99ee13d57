' Code-behind for the main MDI window: math and waveform-encoding menu commands,
' arbitrary-waveform text file I/O, toolbar layout, and the toolbar boxes that select, zoom to or
' jump to a region of the active waveform child. Most handlers act on ActiveForm1 and bail out
' when no MDI child is open. ReadArbFile and WriteToArbFile share a three-line header (start,
' length, sample rate) followed by one sample per line. The send and import commands share
' frmSendOutProgress: they set isSendOut and, when sending, the point range and memory address
' just before opening it modally. Selection edits run SaveToUndo before redrawing or zooming.
Option Compare Text
Option Explicit On
Imports System.Math
Imports System.Globalization
Imports System.IO

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all seven math menu items, so the item's name rather than the sender
    ''' picks the operation.
    ''' </summary>
    Private Sub MathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click, _
    SubtractToolStripMenuItem.Click, MultiplyToolStripMenuItem.Click, AbsoluteToolStripMenuItem.Click, InvertToolStripMenuItem.Click, _
    MirrorToolStripMenuItem.Click, ExpandToFitToolStripMenuItem.Click

        ' Compares the exact runtime type name, so a subclass of ToolStripMenuItem would also be
        ' ignored here.
        If Not (LCase(sender.GetType.Name) = LCase("ToolStripMenuItem")) Then Exit Sub
        With dlgMath
            .Owner = ActiveForm1
            ' Each of the first six items preselects its operation in dlgMath's combo (indices 0
            ' to 5) before showing it modally. The dialog is owned by the active waveform child.
            Select Case LCase(CType(sender, ToolStripMenuItem).Name)
                Case LCase("AddToolStripMenuItem")
                    .cboOperate.SelectedIndex = 0
                    .ShowDialog()
                    .Focus()
                Case LCase("SubtractToolStripMenuItem")
                    .cboOperate.SelectedIndex = 1
                    .ShowDialog()
                    .Focus()
                Case LCase("MultiplyToolStripMenuItem")
                    .cboOperate.SelectedIndex = 2
                    .ShowDialog()
                    .Focus()
                Case LCase("AbsoluteToolStripMenuItem")
                    .cboOperate.SelectedIndex = 3
                    .ShowDialog()
                    .Focus()
                Case LCase("InvertToolStripMenuItem")
                    .cboOperate.SelectedIndex = 4
                    .ShowDialog()
                    .Focus()
                Case LCase("MirrorToolStripMenuItem")
                    .cboOperate.SelectedIndex = 5
                    .ShowDialog()
                    .Focus()
                ' Expand to fit acts directly on the child and opens no dialog.
                Case LCase("ExpandToFitToolStripMenuItem")
                    ActiveForm1.ExpandToFit()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes the samples from WaveStartPoint to WaveStopPoint inclusive as CSV text. The header
    ''' holds FileStartValue, the range length and the child's sample rate, and each sample is
    ''' rounded by CInt onto its own line; an existing file is overwritten.
    ''' </summary>
    Private Sub WriteToArbFile(ByVal FileName As String, ByVal PointArray() As Double, ByVal WaveStartPoint As Long, ByVal WaveStopPoint As Long, Optional ByVal FileStartValue As Long = 0)
        Try
            ' The writer is created only for a non-blank name, so a failure to open the path is
            ' caught by the outer Try.
            Dim FileWriter As IO.StreamWriter = If(Trim(FileName) <> "", New IO.StreamWriter(FileName, False), Nothing)
            Dim WF As Integer, WFLength As Long
            ' Inclusive count: points 10 through 19 give a length of 10.
            WFLength = WaveStopPoint - WaveStartPoint + 1
            If Trim(FileName) <> "" Then
                Try
                    ' Trailing commas keep each header line in the key,value, form that
                    ' ReadArbFile splits on.
                    FileWriter.WriteLine("Start:," & FileStartValue & ",")
                    FileWriter.WriteLine("Length:," & WFLength & ",")
                    FileWriter.WriteLine("Sample Rate:," & ActiveForm1.SampleRate.ToString & ",")
                    ' Stops early if WaveStopPoint runs past the array's last index, so fewer
                    ' lines than the header's length can be written.
                    For WF = WaveStartPoint To WaveStopPoint
                        If WF > UBound(PointArray) Then Exit For
                        ' CInt rounds half to even (2.5 becomes 2), and a value outside Integer
                        ' range throws. That exception is reported by the inner Catch, and Finally
                        ' still closes the file.
                        FileWriter.WriteLine(CInt(PointArray(WF)) & ",")
                    Next WF
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                    FileWriter.Close()
                End Try
            Else
                Dim msg As String
                ' languageOK chooses between the English and the Chinese message text here and in
                ' ReadArbFile.
                If languageOK Then
                    msg = "Please enter filename."
                Else
                    msg = "请输入文件名。"
                End If
                MsgBox(msg)

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a file written in WriteToArbFile's format in two passes: the first checks the header,
    ''' and the second fills PointArray. WaveStart, WaveLength and SRate are stored as side effects
    ''' that remain after the call. Returns False on a missing file, a bad header or any parse
    ''' error.
    ''' </summary>
    Private Function ReadArbFile(ByVal FileName As String, ByRef PointArray() As Double) As Boolean
        Dim DataFile As IO.StreamReader = Nothing
        Dim SinDataFile As IO.StreamReader = Nothing
        Dim ArbHeaderOK As Boolean = False
        Dim ArbSampleRateOK As Boolean = False
        Dim inStyles As NumberStyles = NumberStyles.Any
        ' Counts up from -3 so that exactly the first three lines are treated as header lines.
        Dim HeaderLine As Integer = -3
        ' A blank or missing file name skips everything, and the function then ends with its
        ' default return value of False.
        If Trim(FileName) <> "" And My.Computer.FileSystem.FileExists(FileName) Then
            Try
                DataFile = New StreamReader(FileName, False)
                ' Peek returns -1 at end of file, so a file shorter than three lines ends the
                ' header scan early.
                Do While DataFile.Peek > 0 And HeaderLine < 0
                    'Input Data
                    If HeaderLine < 0 Then
                        Dim HeaderArray() As String = Split(DataFile.ReadLine(), ",")
                        ' Spaces are stripped and case is folded before matching, so "Sample
                        ' Rate:" matches as "samplerate:". Unknown keys are ignored, and Start is
                        ' optional.
                        Select Case LCase(Trim(Replace(HeaderArray(0), " ", "")))
                            Case "start:", "start"
                                WaveStart = Long.Parse(HeaderArray(1), inStyles)
                            Case "length:", "length"
                                WaveLength = (Long.Parse(HeaderArray(1), inStyles))
                                If WaveLength >= 0 Then
                                    ArbHeaderOK = True
                                Else
                                    ArbHeaderOK = False
                                End If
                            Case "sample rate:", "sample rate", "samplerate:", "samplerate"
                                SRate = (Double.Parse(HeaderArray(1), inStyles))
                                ArbSampleRateOK = True
                        End Select
                    End If
                    HeaderLine = HeaderLine + 1
                Loop
                DataFile.Close()
                ' Both a non-negative Length and a Sample Rate line are required; otherwise the
                ' user is told and nothing is read.
                If Not ArbHeaderOK Or ArbSampleRateOK = False Then
                    Dim msg As String
                    If languageOK Then
                        msg = "File format error!"
                    Else
                        msg = "文件格式错误！"
                    End If
                    MsgBox(msg)
                    Return False
                End If
                SinDataFile = New StreamReader(FileName, False)
                ' Sizes the array from the header: a Length of 4 gives indices 0 to 3, and a
                ' Length of 0 gives an empty array.
                ReDim PointArray(WaveLength - 1)
                ' The second pass re-reads the three header lines before storing data. LineCounter
                ' reaches 0 on the fourth line and stops once the array is full; a file with too
                ' few samples leaves the rest at 0.
                Dim LineCounter As Integer = -3
                Dim WaveArray() As String
                Do While SinDataFile.Peek > 0 And LineCounter <= UBound(PointArray)
                    'Input Data
                    If LineCounter < 0 Then
                        WaveArray = Split(SinDataFile.ReadLine(), ",")
                        Select Case LCase(Trim(Replace(WaveArray(0), " ", "")))
                            Case "start:", "start"
                                WaveStart = Long.Parse(WaveArray(1), inStyles)
                            Case "length:", "length"
                                WaveLength = (Long.Parse(WaveArray(1), inStyles))
                                If WaveLength >= 0 Then
                                    ArbHeaderOK = True
                                Else
                                    ArbHeaderOK = False
                                End If
                            Case "sample rate:", "sample rate", "samplerate:", "samplerate"
                                SRate = (Double.Parse(WaveArray(1), inStyles))
                                ArbSampleRateOK = True
                            Case Else

                        End Select
                    ElseIf LineCounter >= 0 Then
                        WaveArray = Split(SinDataFile.ReadLine(), ",")
                        ' Only the first comma-separated field of a data line is used, parsed with
                        ' the current culture.
                        PointArray(LineCounter) = Double.Parse(WaveArray(0), inStyles)
                    End If
                    LineCounter = LineCounter + 1
                Loop
            Catch ex As Exception
                ' Any exception, such as a non-numeric sample or a header line with no comma,
                ' yields False after Finally closes both readers.
                Return False
            Finally
                If Not DataFile Is Nothing Then DataFile.Close()
                If Not SinDataFile Is Nothing Then SinDataFile.Close()
            End Try
            Return True
        End If
    End Function

    ''' <summary>
    ''' Enables or disables six of the math menu items together; Expand to fit is not affected.
    ''' </summary>
    Public Sub EnableMathFunction(ByVal En As Boolean)
        If En Then
            AddToolStripMenuItem.Enabled = True
            SubtractToolStripMenuItem.Enabled = True
            MultiplyToolStripMenuItem.Enabled = True
            AbsoluteToolStripMenuItem.Enabled = True
            InvertToolStripMenuItem.Enabled = True
            MirrorToolStripMenuItem.Enabled = True
        Else
            AddToolStripMenuItem.Enabled = False
            SubtractToolStripMenuItem.Enabled = False
            MultiplyToolStripMenuItem.Enabled = False
            AbsoluteToolStripMenuItem.Enabled = False
            InvertToolStripMenuItem.Enabled = False
            MirrorToolStripMenuItem.Enabled = False
        End If
    End Sub


    Private Sub mdiMain_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Me.Scroll

    End Sub

    Private Sub mdiMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown, Me.Resize
        ' Toolbars are placed left to right with 5 pixel gaps, each after the previous one's
        ' width, so this order must be kept. A File toolbar 100 wide puts the Edit toolbar at X
        ' 105. Placed again after each resize: Mono's tool strip panel then puts each strip back
        ' in a row of its own (it ignores where Join puts a strip).
        FileToolStrip.Location = New Point(0, 0)
        EditToolStrip.Location = New Point(FileToolStrip.Size.Width + 5, 0)
        ToolStrip1.Location = New Point(EditToolStrip.Location.X + EditToolStrip.Size.Width + 5, 0)
        WaveFormToolsToolStrip.Location = New Point(ToolStrip1.Location.X + ToolStrip1.Size.Width + 5, 0)
    End Sub

    ''' <summary>
    ''' Links page setup to the print document and defaults it to landscape once the window is first
    ''' shown.
    ''' </summary>
    Private Sub mdiMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.PageSettings.Landscape = True

    End Sub

    ''' <summary>
    ''' Import and send share one progress dialog; clearing isSendOut before showing it is what
    ''' tells the two apart.
    ''' </summary>
    Private Sub ImportAFGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportAFGToolStripButton.Click, ImportAFGToolStripMenuItem.Click
        isSendOut = False
        frmSendOutProgress.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Sets the range and target memory address for the send, then opens the shared progress dialog
    ''' with isSendOut True.
    ''' </summary>
    Private Sub SendOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToAFGToolStripButton.Click, SendOutToolStripMenuItem.Click

        If ActiveMdiChild Is Nothing Then
            Exit Sub
        Else
            ' An empty selection (start equals end) or one starting beyond the last point sends
            ' the whole waveform, 0 to EndPosition, to address 0.
            If ActiveForm1.SelectStartX = ActiveForm1.SelectEndX Or ActiveForm1.SelectStartX > ActiveForm1.EndPosition Then
                SendOutWaveStartPoint = 0
                SendOutWaveStopPoint = ActiveForm1.EndPosition


                SendToMemoryAddress = 0
            Else
                ' Otherwise the selection is sent and written at its own start address, with its
                ' end clipped to EndPosition. For example, a selection of 100 to 5000 with
                ' EndPosition 4095 sends 100 to 4095 to address 100.
                SendOutWaveStartPoint = CType(ActiveForm1.SelectStartX, Long)
                If ActiveForm1.SelectEndX <= ActiveForm1.EndPosition Then
                    SendOutWaveStopPoint = CType(ActiveForm1.SelectEndX, Long)
                Else
                    SendOutWaveStopPoint = ActiveForm1.EndPosition
                End If
                SendToMemoryAddress = CType(ActiveForm1.SelectStartX, Long)
            End If
            isSendOut = True
            frmSendOutProgress.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' The toolbar's visibility follows the menu item's check state.
    ''' </summary>
    Private Sub FileToolStripMenuItem_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.CheckStateChanged
        FileToolStrip.Visible = FileToolStripMenuItem.Checked

    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.Click

    End Sub

    Private Sub EditToolStripMenuItem_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.CheckStateChanged
        EditToolStrip.Visible = EditToolStripMenuItem.Checked
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click

    End Sub

    Private Sub PeriodOrNumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodOrNumberToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Applies the four selection boxes (start X, length, low Y, high Y) to the active child as a
    ''' selection, after normalising and clamping them.
    ''' </summary>
    Private Sub SelectToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectToolStripButton.Click
        Dim inStyle As Globalization.NumberStyles
        inStyle = NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite Or NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint Or NumberStyles.AllowThousands

        Dim SXInt As Long, SVpp As Long, LenInt As Long, Dvpp As Long

        If ActiveMdiChild Is Nothing Then
            Exit Sub
        Else
            ' Whole numbers only; anything else in a box leaves the selection as it was.
            If Not (Long.TryParse(SelectedXToolStripTextBox.Text, inStyle, Nothing, SXInt) And Long.TryParse(SelectedXLengthToolStripTextBox.Text, inStyle, Nothing, LenInt) And
                    Long.TryParse(SelectedYToolStripTextBox.Text, inStyle, Nothing, SVpp) And Long.TryParse(SelectedYStopToolStripTextBox.Text, inStyle, Nothing, Dvpp)) Then Exit Sub

            ' A negative length selects backwards from the start: a start of 100 with a length of
            ' -30 becomes 70 with a length of 30. Whole numbers with zero decimals, such as
            ' "1,000.00", also parse.
            If LenInt < 0 Then
                SXInt = SXInt + LenInt
                LenInt = Abs(LenInt)
            End If
            ' Orders the Y bounds so that SVpp is the lower one.
            If SVpp > Dvpp Then
                Dim Temp As Double
                Temp = SVpp
                SVpp = Dvpp
                Dvpp = Temp
            End If

            ' Clamps X to 0..DefaultPoints. With DefaultPoints of 1000, a start of 950 and length
            ' 200 become 950 and 50. Only the low Y bound is checked against -DefaultVpp, and only
            ' the high Y bound against DefaultVpp.
            If SXInt < 0 Then SXInt = 0
            If SXInt + LenInt > DefaultPoints Then
                LenInt = DefaultPoints - SXInt
            End If
            If SVpp < -DefaultVpp Then
                SVpp = -DefaultVpp
            End If
            If Dvpp > DefaultVpp Then
                Dvpp = DefaultVpp
            End If

            ' Writes the corrected values back with digit grouping; these re-parse because
            ' AllowThousands is among the parse styles.
            SelectedXToolStripTextBox.Text = FormatNumber(SXInt, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
            SelectedXLengthToolStripTextBox.Text = FormatNumber(LenInt, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
            SelectedYToolStripTextBox.Text = FormatNumber(SVpp, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
            SelectedYStopToolStripTextBox.Text = FormatNumber(Dvpp, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)

            ActiveForm1.SelectStartX = SXInt
            ' The end point is inclusive, so a length of 50 from 950 ends at 999.
            ActiveForm1.SelectEndX = SXInt + LenInt - 1
            ActiveForm1.SelectStartY = SVpp
            ActiveForm1.SelectEndY = Dvpp
            ActiveForm1.SaveToUndo()
            ActiveForm1.RedrawForm(True)
        End If

    End Sub

    ''' <summary>
    ''' Zooms the active child to the region in the four boxes. It reuses the selection fields to
    ''' pass the region to ZoomToSelect, then clears them.
    ''' </summary>
    Private Sub ViewToSelectedToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToSelectedToolStripButton.Click
        Dim inStyle As Globalization.NumberStyles
        inStyle = NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite Or NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint Or NumberStyles.AllowThousands

        Dim SXInt As Long, SVpp As Long, LenInt As Long, Dvpp As Long

        If ActiveMdiChild Is Nothing Then
            Exit Sub
        Else
            ' Each box must parse as a number; the parsed result is discarded here and parsed
            ' again below.
            If Not Double.TryParse(SelectedXToolStripTextBox.Text, inStyle, Nothing, 0) Then
                Exit Sub
            End If
            If Not Double.TryParse(SelectedXLengthToolStripTextBox.Text, inStyle, Nothing, 0) Then
                Exit Sub
            End If
            If Not Double.TryParse(SelectedYToolStripTextBox.Text, inStyle, Nothing, 0) Then
                Exit Sub
            End If
            If Not Double.TryParse(SelectedYStopToolStripTextBox.Text, inStyle, Nothing, 0) Then
                Exit Sub
            End If

            ' Str puts a leading space before a positive number, so the limit is one more than the
            ' digit count. With DefaultPoints of 1000, "99999" passes, while "123456" is replaced
            ' by 1000 and later clamped.
            If SelectedXToolStripTextBox.Text.Length > Str(DefaultPoints).Length Then
                SelectedXToolStripTextBox.Text = DefaultPoints
            End If

            If SelectedXLengthToolStripTextBox.Text.Length > Str(DefaultPoints).Length Then
                SelectedXLengthToolStripTextBox.Text = DefaultPoints
            End If

            ' CInt rounds half to even. The start is capped so that at least 8 points remain
            ' before DefaultPoints.
            SXInt = CInt(Double.Parse(SelectedXToolStripTextBox.Text, inStyle))

            If SXInt > DefaultPoints - 8 Then
                SXInt = DefaultPoints - 8
                SelectedXToolStripTextBox.Text = SXInt
            End If

            LenInt = CInt(Double.Parse(SelectedXLengthToolStripTextBox.Text, inStyle))

            ' The zoomed width is at least 8 points and never extends past DefaultPoints.
            If LenInt < 8 Then
                LenInt = 8
            End If
            If LenInt > DefaultPoints - SXInt Then
                LenInt = DefaultPoints - SXInt
            End If

            SelectedXLengthToolStripTextBox.Text = LenInt

            ' An over-long Y entry is reset to 0 rather than clamped.
            If SelectedYToolStripTextBox.Text.Length > Str(DefaultVpp).Length Then
                SelectedYToolStripTextBox.Text = "0"
            End If

            If SelectedYStopToolStripTextBox.Text.Length > Str(DefaultVpp).Length Then
                SelectedYStopToolStripTextBox.Text = "0"
            End If

            SVpp = CInt(Double.Parse(SelectedYToolStripTextBox.Text, inStyle))
            Dvpp = CInt(Double.Parse(SelectedYStopToolStripTextBox.Text, inStyle))

            ' Keeps at least 8 units of height by lowering SVpp. 100 and 103 become 95 and 103,
            ' and 105 and 100 become 92 and 100.
            If Abs(Dvpp - SVpp) < 8 Then
                SVpp = Dvpp - 8
            End If

            If LenInt < 0 Then
                SXInt = SXInt + LenInt
                LenInt = Abs(LenInt)
            End If

            ' A wide reversed pair, such as 200 and 100, is still out of order after the step
            ' above and is swapped here.
            If SVpp > Dvpp Then
                Dim Temp As Double
                Temp = SVpp
                SVpp = Dvpp
                Dvpp = Temp
            End If


            If SXInt < 0 Then SXInt = 0
            If SXInt + LenInt > DefaultPoints Then
                LenInt = DefaultPoints - SXInt
            End If
            If SVpp < -DefaultVpp Then
                SVpp = -DefaultVpp
            End If
            If Dvpp > DefaultVpp Then
                Dvpp = DefaultVpp
            End If
            If SVpp > DefaultVpp Then SVpp = DefaultVpp
            If Dvpp < -DefaultVpp Then Dvpp = -DefaultVpp

            ' Clamping can collapse both bounds onto one edge. With DefaultVpp of 1000, inputs
            ' 1200 and 1300 both become 1000, so SVpp drops to 992. The next line does the same at
            ' the bottom, giving -1000 and -992.
            If DefaultVpp - Dvpp < 8 And SVpp = DefaultVpp Then SVpp = Dvpp - 8
            If SVpp + DefaultVpp < 8 And Dvpp = -DefaultVpp Then Dvpp = SVpp + 8

            SelectedXToolStripTextBox.Text = FormatNumber(SXInt, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
            SelectedXLengthToolStripTextBox.Text = FormatNumber(LenInt, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
            SelectedYToolStripTextBox.Text = FormatNumber(SVpp, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
            SelectedYStopToolStripTextBox.Text = FormatNumber(Dvpp, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)

            ActiveForm1.SelectStartX = SXInt
            ActiveForm1.SelectEndX = SXInt + LenInt - 1
            ActiveForm1.SelectStartY = SVpp
            ActiveForm1.SelectEndY = Dvpp
            ActiveForm1.SaveToUndo()
            ActiveForm1.ZoomToSelect()
            ' Clears the selection after zooming, so a following send sees start equal to end and
            ' sends the whole waveform.
            ActiveForm1.SelectStartX = 0
            ActiveForm1.SelectEndX = 0
            ActiveForm1.SelectStartY = 0
            ActiveForm1.SelectEndY = 0

        End If

    End Sub

    ''' <summary>
    ''' Enter in any of the four boxes runs the zoom action, not Select; sender and e are unused
    ''' there, so Nothing is passed.
    ''' </summary>
    Private Sub SelectedXToolStripTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SelectedXToolStripTextBox.KeyPress, SelectedYToolStripTextBox.KeyPress, SelectedXLengthToolStripTextBox.KeyPress, SelectedYStopToolStripTextBox.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ViewToSelectedToolStripButton_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click

    End Sub

    ''' <summary>
    ''' The gridline dialog is owned by the child, and the child is redrawn only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub GridlinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridlinesToolStripMenuItem.Click
        dlgGridlines.Owner = ActiveForm1
        If dlgGridlines.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ActiveForm1.SaveToUndo()
            ActiveForm1.RedrawForm(True)
        End If

    End Sub

    ''' <summary>
    ''' Each encoding menu item below preselects its own entry (11 to 17) in dlgWaveformSetting's
    ''' combo, then shows it modally, owned by this form.
    ''' </summary>
    Private Sub NRZLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NRZLToolStripMenuItem.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = 11
        dlgWaveformSetting.ShowDialog(Me)

    End Sub

    Private Sub NRZIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NRZIToolStripMenuItem.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = 12
        dlgWaveformSetting.ShowDialog(Me)
    End Sub

    Private Sub BipolarAMIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BipolarAMIToolStripMenuItem.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = 13
        dlgWaveformSetting.ShowDialog(Me)
    End Sub

    Private Sub PseudoternaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PseudoternaryToolStripMenuItem.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = 14
        dlgWaveformSetting.ShowDialog(Me)
    End Sub

    Private Sub ManchesterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManchesterToolStripMenuItem.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = 15
        dlgWaveformSetting.ShowDialog(Me)

    End Sub

    Private Sub DifferentialManchesterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DifferentialManchesterToolStripMenuItem.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = 16
        dlgWaveformSetting.ShowDialog(Me)

    End Sub

    Private Sub DigitalRS232ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalRS232ToolStripMenuItem.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = 17
        dlgWaveformSetting.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Moves the cursor of the active child to the point typed in the Go box and shows the sample
    ''' value there.
    ''' </summary>
    Private Sub GoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToolStripButton.Click
        Dim curlocPoint As Double
        Dim curlocVValue As Long
        If ActiveMdiChild Is Nothing Then
            Exit Sub
        Else
            If Not Double.TryParse(GotoCursorToolStripTextBox.Text, NumberStyles.Any, Nothing, 0) Then
                Exit Sub
            End If

            ' Uses the same Str-length guard as the zoom boxes: text longer than DefaultPoints'
            ' width is replaced by DefaultPoints.
            If GotoCursorToolStripTextBox.Text.Length > Str(DefaultPoints).Length Then
                GotoCursorToolStripTextBox.Text = DefaultPoints
            End If

            ' Math.Round rounds half to even, so 2.5 goes to point 2 and 3.5 to point 4.
            curlocPoint = Math.Round(Double.Parse(GotoCursorToolStripTextBox.Text, NumberStyles.Any))

            If curlocPoint > DefaultPoints Then curlocPoint = CType(DefaultPoints, Long)
            If curlocPoint < 0 Then curlocPoint = 0
            ' The point is clamped to 0..DefaultPoints, and the sample there is converted to Long
            ' for display.
            curlocVValue = CType(ActiveForm1.Pts(CType(curlocPoint, Integer)), Long)

            CursorVerticalValueToolStripLabel.Text = FormatNumber(curlocVValue, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
            ActiveForm1.SaveToUndo()

            ' Undo is saved before GotoCursor, which receives both the point and its value.
            ActiveForm1.GotoCursor(curlocPoint, curlocVValue)
        End If

    End Sub
End Class
