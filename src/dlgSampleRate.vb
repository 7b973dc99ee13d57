' Collects a sample rate with its unit and a waveform length in points, and keeps both inside
' limits set by the instrument chosen in dlgSelectAFG (SampRateMax, DefaultPoints, selectvalue).
' On OK the rate is converted to samples per second and pushed to ActiveForm1 with the edit width,
' the form is redrawn and the length is saved in settings. Option Compare Text makes every unit
' comparison below case-insensitive, so "MSa/s" matches "MSA/S".
Option Compare Text
Option Explicit On
Option Infer Off

Public Class dlgSampleRate
    Private SampleRate As Double

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click


        Me.DialogResult = Windows.Forms.DialogResult.OK
        Dim freqUnit As String
        ' Spaces are stripped and case folded, so " Msa / s" becomes "MSA/S"; any unrecognised
        ' text falls to the Else branch and is treated as MSa/s.
        freqUnit = Replace(UCase(Me.cboFreqUnit.Text), " ", "")
        'reset the sample rate based on the parameters
        If freqUnit = "MSA/S" Then
            ' 2.5 in MSa/s becomes 2,500,000 samples per second.
            SampleRate = Me.nupdnSamplerate.Value * 1000000.0
        ElseIf freqUnit = "KSA/S" Then
            SampleRate = Me.nupdnSamplerate.Value * 1000.0
        ElseIf freqUnit = "SA/S" Then
            SampleRate = Me.nupdnSamplerate.Value
        Else
            Me.cboFreqUnit.Text = "MSA/S"
            SampleRate = Me.nupdnSamplerate.Value * 1000000.0
        End If

        ActiveForm1.SampleRate = SampleRate 'Set the sampling rate for trace view. 
        ' The edit width is one less than the point count, so 4096 points gives 4095.
        ActiveForm1.EditWidth = Me.nupdnHLength.Value - 1 'Set the width (points) for trace view.
        ActiveForm1.RedrawForm(True)
        ' The first undo entry gets the same width, so undoing cannot bring back the width from
        ' before this change.
        ActiveForm1.UndoArray(0).EditWidth = ActiveForm1.EditWidth

        My.Settings.StartupHLength = Me.nupdnHLength.Value
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSampleRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .cboFreqUnit.SelectedIndex = 0
            ' The length range follows the chosen instrument: 1024*1024 points for the AFG3000
            ' models, 4096 otherwise.
            .nupdnHLength.Maximum = DefaultPoints
            .nupdnHLength.Minimum = 10
            ' The saved length is capped first, so the value assigned below always fits the
            ' Maximum just set.
            If My.Settings.StartupHLength > DefaultPoints Then
                My.Settings.StartupHLength = DefaultPoints
            End If
            ' When selectvalue is 0, a saved length of 4096 or less is raised to 4096, for example
            ' 1000 becomes 4096.
            If My.Settings.StartupHLength <= 4096 And dlgSelectAFG.selectvalue = 0 Then My.Settings.StartupHLength = 4096
            .nupdnHLength.Value = My.Settings.StartupHLength
        End With
    End Sub

    Private Sub nupdnSamplerate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnSamplerate.ValueChanged
        ' SampRateMax is in MSa/s, so the cap grows by 1000 per smaller unit (200 MSa/s allows
        ' 200,000 KSa/s or 200,000,000 Sa/s), while every minimum equals 1e-6 Sa/s.
        Select Case UCase(Me.cboFreqUnit.Text)
            Case "MSA/S"
                If Me.nupdnSamplerate.Value > SampRateMax Then
                    Me.nupdnSamplerate.Value = SampRateMax
                End If
                If Me.nupdnSamplerate.Value < 0.000000000001 Then 'over the minimum value
                    Me.nupdnSamplerate.Value = 0.000000000001
                End If
            Case "KSA/S"
                If Me.nupdnSamplerate.Value > SampRateMax * 1000 Then
                    Me.nupdnSamplerate.Value = SampRateMax * 1000
                End If
                If Me.nupdnSamplerate.Value < 0.000000001 Then 'over the minimum value
                    Me.nupdnSamplerate.Value = 0.000000001
                End If
            Case "SA/S"
                If Me.nupdnSamplerate.Value > SampRateMax * 1000000.0 Then
                    Me.nupdnSamplerate.Value = SampRateMax * 1000000.0
                End If
                If Me.nupdnSamplerate.Value < 0.000001 Then 'over the minimum value
                    Me.nupdnSamplerate.Value = 0.000001
                End If
        End Select
    End Sub

    Private Sub cboFreqUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFreqUnit.SelectedIndexChanged
        ' The number is kept when the unit changes but its meaning scales, so the same clamping is
        ' applied again for the new unit.
        Select Case UCase(Me.cboFreqUnit.Text)
            Case "MSA/S"
                If Me.nupdnSamplerate.Value > SampRateMax Then
                    Me.nupdnSamplerate.Value = SampRateMax
                End If
                If Me.nupdnSamplerate.Value < 0.000000000001 Then 'over the minimum value
                    Me.nupdnSamplerate.Value = 0.000000000001
                End If
            Case "KSA/S"
                If Me.nupdnSamplerate.Value > SampRateMax * 1000 Then
                    Me.nupdnSamplerate.Value = SampRateMax * 1000
                End If
                If Me.nupdnSamplerate.Value < 0.000000001 Then 'over the minimum value
                    Me.nupdnSamplerate.Value = 0.000000001
                End If
            Case "SA/S"
                If Me.nupdnSamplerate.Value > SampRateMax * 1000000.0 Then
                    Me.nupdnSamplerate.Value = SampRateMax * 1000000.0
                End If
                If Me.nupdnSamplerate.Value < 0.000001 Then 'over the minimum value
                    Me.nupdnSamplerate.Value = 0.000001
                End If
        End Select
    End Sub

    Private Sub nupdnHLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnHLength.ValueChanged
        ' Instruments with selectvalue 1 are held to at most 4096 points.
        Select Case afgselectvalue.selectvalue
            Case 1
                If Me.nupdnHLength.Value > 4096 Then
                    Me.nupdnHLength.Value = 4096
                End If
        End Select
    End Sub

End Class
