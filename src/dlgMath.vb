' Lets the user combine the selected stretch of the active waveform (Oper1) with a second operand
' (Oper2) by adding, subtracting or multiplying, or transform it alone by absolute value,
' inversion or mirroring, then writes the result back over the selection. Load copies the
' selection; picking an operand stores its raw samples in Oper2Temp; every form paint rebuilds
' Oper2 from Oper2Temp, recomputes OperResult, optionally fits its amplitude and draws all three
' previews. The OK button clamps the result and replaces the selection with it, so the last
' paint's OperResult is what gets pasted.
Imports System.Drawing.Drawing2D
Public Class dlgMath
    ''' <summary>
    ''' View window passed to DrawGridWave for all three previews: the vertical span is 2*DefaultVpp
    ''' starting at DefaultVpp, and EditWidth is recomputed on each paint.
    ''' </summary>
    Public EditHeight As Double = DefaultVpp * 2
    Public EditWidth As Double = DefaultPoints
    Public EditTop As Double = DefaultVpp
    Public EditLeft As Double = 0

    Public Oper1() As Double
    Public Oper2() As Double
    ''' <summary>
    ''' Raw second operand as loaded; Oper2 is rebuilt from it on every paint, so it must hold the
    ''' unresampled samples.
    ''' </summary>
    Public Oper2Temp() As Double
    Public OperResult() As Double
    ''' <summary>
    ''' Copy of the unfitted result taken on each paint before amplitude fitting.
    ''' </summary>
    Private OperResultTemp() As Double

    Private Oper1Canvas As MyCanvas
    Private Oper2Canvas As MyCanvas
    Private ResultCanvas As MyCanvas
    'Wave GDI
    Private Oper1Graphic As Graphics
    Private Oper2Graphic As Graphics
    Private ResultGraphic As Graphics

    Private Oper1Points As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        ' Fitting or multiplying can push samples beyond ±DefaultVpp; they are clipped here so the
        ' pasted wave stays in range.
        For i As Integer = 0 To UBound(OperResult, 1)
            If OperResult(i) > DefaultVpp Then
                OperResult(i) = DefaultVpp
            ElseIf OperResult(i) < -DefaultVpp Then
                OperResult(i) = -DefaultVpp
            End If
        Next

        ' The selection is cut and the result pasted at its start, and undo is saved only after
        ' both steps.
        ActiveForm1.InsertPosition = ActiveForm1.SelectStartX
        ActiveForm1.CutWave(False)
        ActiveForm1.PasteWave(OperResult, False)
        ActiveForm1.SaveToUndo()
        ActiveForm1.RedrawForm(True)

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgMath_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub dlgMath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        Dim StartPosition As Integer
        Dim EndPosition As Integer

        ' The memory button is usable only once some points have been copied elsewhere into
        ' CopyPts.
        If CopyPts IsNot Nothing Then
            btnFromMem.Enabled = True
        Else
            btnFromMem.Enabled = False
        End If

        'canvas
        Oper1Canvas = New MyCanvas(picOper1.Width, picOper1.Height, picOper1.BackColor)
        Oper2Canvas = New MyCanvas(picOper2.Width, picOper2.Height, picOper2.BackColor)
        ResultCanvas = New MyCanvas(picOperResult.Width, picOperResult.Height, picOperResult.BackColor)

        StartPosition = ActiveForm1.SelectStartX
        EndPosition = ActiveForm1.SelectEndX
        ' The selection end is clamped to the wave's end so the copy loop below never reads past
        ' the last point.
        If EndPosition > ActiveForm1.EndPosition Then
            EndPosition = ActiveForm1.EndPosition
        End If

        ' The range is inclusive, so Oper1 gets Oper1Points + 1 samples; e.g. start 100 and end
        ' 199 give 100 samples at indexes 0 to 99.
        Oper1Points = EndPosition - StartPosition

        If Oper1Points > 0 Then
            ReDim Oper1(Oper1Points)
            For i = StartPosition To EndPosition
                Oper1(i - StartPosition) = ActiveForm1.Pts(i)
            Next
        Else
            ' An empty or reversed selection still yields a one-element Oper1 holding 0, so UBound
            ' calls elsewhere stay valid.
            Oper1Points = 0
            ReDim Oper1(Oper1Points)
        End If


        ' One-element placeholders keep UBound valid before any second operand is chosen.
        ReDim Oper2(0)
        ReDim OperResult(0)

    End Sub

    Private Sub cboOperate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperate.SelectedIndexChanged
        Dim selectIndex As Integer

        selectIndex = CType(sender, ComboBox).SelectedIndex

        'set label
        Select Case selectIndex
            Case 0
                lblOpc.Text = "+"
                lblOpc.Visible = True
                picOper2.Visible = True
                chkMathSize.Visible = True
            Case 1
                lblOpc.Text = "-"
                lblOpc.Visible = True
                picOper2.Visible = True
                chkMathSize.Visible = True
            Case 2
                lblOpc.Text = "*"
                lblOpc.Visible = True
                picOper2.Visible = True
                chkMathSize.Visible = True
            Case 3 To 5
                lblOpc.Text = ""
                lblOpc.Visible = False
                picOper2.Visible = False
                chkMathSize.Visible = False
        End Select

        'redraw graph
        Invalidate()
    End Sub

    Private Sub dlgMath_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim i As Integer, Offset As Double, Zoom As Double, MaxV As Double, MinV As Double

        'create wave grapic
        Oper1Graphic = picOper1.CreateGraphics()
        Oper2Graphic = picOper2.CreateGraphics()
        ResultGraphic = picOperResult.CreateGraphics()

        'Reset points of Oper2 to oper1 same point
        Oper2MathSize()

        Select Case cboOperate.SelectedIndex
            Case 0 To 2 'ADD SUBTRACT, MULTIPLY
                If Oper2 IsNot Nothing Then
                    ' Two-operand results take the shorter operand's length so both index within
                    ' bounds; e.g. 100 and 60 points give 60 result points.
                    If UBound(Oper1, 1) > UBound(Oper2, 1) Then
                        ReDim OperResult(UBound(Oper2, 1))
                    Else
                        ReDim OperResult(UBound(Oper1, 1))
                    End If
                End If
            Case 3 To 5 'absoulte, invert, mirror
                ReDim OperResult(UBound(Oper1, 1))
        End Select

        Select Case cboOperate.SelectedIndex
            Case 0 'add
                Waveform_Add()
            Case 1 'subtract
                Waveform_Subtract()
            Case 2 'multiply
                Waveform_Multiply()
            Case 3 'absoulte
                Wave_Absolute()
            Case 4 'invert
                Wave_Invert()
            Case 5 'mirror
                Wave_Mirror()
        End Select

        ' The unfitted result is kept so the else branch can put the raw values back when fitting
        ' is off.
        ReDim OperResultTemp(UBound(OperResult, 1))
        Array.Copy(OperResult, OperResultTemp, OperResult.Length)

        'fit size
        If OperResult IsNot Nothing Then
            If chkFitAmp.Checked = True Then
                MaxV = OperResult(0)
                MinV = OperResult(0)
                For i = 0 To UBound(OperResult, 1)
                    If OperResult(i) > MaxV Then
                        MaxV = OperResult(i)
                    ElseIf OperResult(i) < MinV Then
                        MinV = OperResult(i)
                    End If
                Next
                ' A flat result has no range to fit and becomes 0.
                If MaxV > MinV Then Zoom = (DefaultVpp * 2) / (MaxV - MinV)
                Offset = (MaxV + MinV) / 2

                For i = 0 To UBound(OperResult, 1)
                    OperResult(i) = (OperResult(i) - Offset) * Zoom
                Next
            Else
                Array.Copy(OperResultTemp, OperResult, OperResult.Length)
            End If
        End If

        ' The horizontal span covers the longer operand and is never under 10 points.
        EditWidth = UBound(Oper1, 1)
        If EditWidth < UBound(Oper2, 1) Then
            EditWidth = UBound(Oper2, 1)
        End If
        If EditWidth < 10 Then
            EditWidth = 10
        End If

        'draw
        DrawGridWave(Oper1Canvas, Oper1Graphic, picOper1.Width, picOper1.Height, EditLeft, EditTop, EditWidth, EditHeight, Oper1, picOper1.BackColor, 10)
        DrawGridWave(Oper2Canvas, Oper2Graphic, picOper2.Width, picOper2.Height, EditLeft, EditTop, EditWidth, EditHeight, Oper2, picOper2.BackColor, 10)
        DrawGridWave(ResultCanvas, ResultGraphic, picOperResult.Width, picOperResult.Height, EditLeft, EditTop, EditWidth, EditHeight, OperResult, picOperResult.BackColor, 10)
        ' DrawGridWave renders into each canvas bitmap; the picture boxes' own Paint handlers
        ' below copy those bitmaps to the screen.
        Oper1Graphic.Dispose() : Oper2Graphic.Dispose() : ResultGraphic.Dispose()
    End Sub

    Private Sub picOper2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picOper2.Paint
        e.Graphics.DrawImage(Oper2Canvas.Mybmp, 0, 0)
    End Sub

    Private Sub picOper1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picOper1.Paint
        e.Graphics.DrawImage(Oper1Canvas.Mybmp, 0, 0)
    End Sub

    Private Sub picOperResult_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picOperResult.Paint
        e.Graphics.DrawImage(ResultCanvas.Mybmp, 0, 0)
    End Sub

    Private Sub Waveform_Add()
        Dim i As Integer

        'if OperResult is nothing
        If OperResult Is Nothing Then
            Exit Sub
        End If

        For i = 0 To UBound(OperResult, 1)
            OperResult(i) = Oper1(i) + Oper2(i)
        Next
    End Sub

    Private Sub Waveform_Subtract()
        Dim i As Integer

        'if OperResult is nothing
        If OperResult Is Nothing Then
            Exit Sub
        End If

        For i = 0 To UBound(OperResult, 1)
            OperResult(i) = Oper1(i) - Oper2(i)
        Next

    End Sub

    Private Sub Waveform_Multiply()
        Dim i As Integer

        'if OperResult is nothing
        If OperResult Is Nothing Then
            Exit Sub
        End If

        For i = 0 To UBound(OperResult, 1)
            OperResult(i) = Oper1(i) * Oper2(i)
        Next
    End Sub

    Private Sub Wave_Absolute()
        Dim i As Integer

        'if OperResult is nothing
        If OperResult Is Nothing Then
            Exit Sub
        End If

        For i = 0 To UBound(OperResult, 1)
            OperResult(i) = Math.Abs(Oper1(i))
        Next
    End Sub

    Private Sub Wave_Invert()
        Dim i As Integer

        'if OperResult is nothing
        If OperResult Is Nothing Then
            Exit Sub
        End If

        For i = 0 To UBound(OperResult, 1)
            OperResult(i) = Oper1(i) * -1
        Next
    End Sub

    Private Sub Wave_Mirror()
        Dim i As Integer

        'if OperResult is nothing
        If OperResult Is Nothing Then
            Exit Sub
        End If

        For i = 0 To UBound(OperResult, 1)
            OperResult(i) = Oper1(i)
        Next
        ' Copying then reversing in place yields Oper1 back to front.
        Array.Reverse(OperResult)
    End Sub

    Private Sub btnFromStd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFromStd.Click
        dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.Sine
        ' The standard waveform dialog is preset to a sine with exactly as many points as Oper1.
        dlgWaveformSetting.nupdnPoint.Value = UBound(Oper1, 1) + 1
        ' Cleared while the dialog is open: under Mono this dialog repaints while Waveform Setting
        ' closes, and Oper2MathSize would copy the previous operand over the new Oper2.
        Oper2Temp = Nothing
        dlgWaveformSetting.ShowDialog(Me)

        ' Whatever Oper2 holds after the dialog returns becomes the new raw source for
        ' Oper2MathSize.
        ReDim Oper2Temp(UBound(Oper2, 1))
        Array.Copy(Oper2, Oper2Temp, Oper2.Length)
    End Sub

    Private Sub btnFromMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFromMem.Click
        ' The copied points become Oper2 and its raw source at their own length; resizing to Oper1
        ' happens on the next paint if match size is checked.
        ReDim Oper2(UBound(CopyPts, 1))
        Array.Copy(CopyPts, Oper2, Oper2.Length)

        ReDim Oper2Temp(UBound(Oper2, 1))
        Array.Copy(Oper2, Oper2Temp, Oper2.Length)

        'redraw
        Me.Invalidate()
    End Sub

    Private Sub chkFitAmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFitAmp.CheckedChanged
        Invalidate()
    End Sub

    ''' <summary>
    ''' Resamples the raw operand Oper2Temp into Oper2 at Oper1's length when match size is checked,
    ''' or restores it unchanged when unchecked; equal lengths need no work. Does nothing until a
    ''' second operand has been chosen.
    ''' </summary>
    Private Sub Oper2MathSize()
        Dim Oper1Bound As Integer
        Dim Oper2Bound As Integer

        If Oper2Temp Is Nothing Then Exit Sub
        Oper1Bound = UBound(Oper1, 1)
        Oper2Bound = UBound(Oper2, 1)

        Try
            If chkMathSize.Checked = True And Oper1Bound <> Oper2Bound Then
                'erea math size of Oper2 to Oper1
                Dim i As Integer, j As Integer, PtsRate As Double, x1 As Double, y1 As Double, x2 As Double, y2 As Double
                ' Every slot starts as BlankPointValue so the passes below can tell filled slots
                ' from gaps.
                ReDim Oper2(Oper1Bound)
                For i = 0 To UBound(Oper2, 1)
                    Oper2(i) = BlankPointValue  'default value(no this data)[-9999 out of VPP]
                Next

                'START CALC---------------------------------------------------------
                If Oper2Bound < Oper1Bound Then
                    ' A single point holds its value to the last slot.
                    If Oper2Bound = 0 Then Oper2(Oper1Bound) = Oper2Temp(0)
                    'get point rate
                    PtsRate = (Oper1Bound + 1) / (Oper2Bound + 1)

                    For i = 0 To UBound(Oper2Temp, 1)
                        Oper2(i * PtsRate) = Oper2Temp(i)
                    Next

                    'if rear point is empty
                    If Oper2(UBound(Oper2, 1)) = BlankPointValue Then
                        j = UBound(Oper2, 1)
                        Do Until Oper2(j) <> BlankPointValue
                            j = j - 1
                        Loop

                        x2 = j
                        j = j - 1
                        Do Until Oper2(j) <> BlankPointValue
                            j = j - 1
                        Loop

                        x1 = j
                        y1 = Oper2(x1)
                        y2 = Oper2(x2)
                        Oper2(UBound(Oper2, 1)) = InterpolateY(x1, y1, x2, y2, UBound(Oper2, 1))
                    End If

                    'erea other points
                    i = 0
                    Do While i <= UBound(Oper2, 1)
                        If Oper2(i) = BlankPointValue Then
                            j = i
                            x1 = i - 1
                            y1 = Oper2(x1)
                            Do Until j >= UBound(Oper2, 1) Or Oper2(j) <> BlankPointValue
                                j = j + 1
                            Loop
                            If Oper2(j) <> BlankPointValue Then
                                x2 = j
                                y2 = Oper2(x2)
                            End If

                            j = i
                            Do While j <= UBound(Oper2, 1)
                                If Oper2(j) <> BlankPointValue Then
                                    Exit Do
                                End If
                                Oper2(j) = InterpolateY(x1, y1, x2, y2, j)
                                j = j + 1
                            Loop
                            i = j
                        Else
                            i = i + 1
                        End If
                    Loop
                Else
                    'The Oper2 is bigger then Oper1
                    PtsRate = (Oper2Bound + 1) / (Oper1Bound + 1)

                    For i = 0 To Oper1Bound
                        Oper2(i) = Oper2Temp(i * PtsRate)
                    Next
                End If
            ElseIf Not chkMathSize.Checked Then
                ReDim Oper2(UBound(Oper2Temp, 1))
                Array.Copy(Oper2Temp, Oper2, Oper2.Length)
            End If
        Catch ex As Exception
            'if eror then will no processing
        End Try
    End Sub

    Private Sub chkMathSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMathSize.CheckedChanged
        ' Repainting reruns Oper2MathSize with the new setting.
        Invalidate()
    End Sub

    Private Sub picOper2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picOper2.Click

    End Sub
End Class
