' Lets the user pick the target instrument model and, on OK, sets the shared limits (maximum
' sample rate, point count, editable amplitude, selectvalue) that the editing windows and
' dlgSampleRate rely on. It also enables or disables the GPIB, RS232 and import controls and the
' GPIB option fields, titles the main window, publishes itself through afgselectvalue, opens a new
' editing window and re-enables the toolbars. Choosing an entry in the list also sets the
' SelectChannel prefix.
Option Compare Text
Option Explicit On
Option Infer Off

Public Class dlgSelectAFG
    ''' <summary>
    ''' Set to 0 for the AFG3000 models and 1 for every other model; dlgSampleRate reads it to
    ''' choose its length rules.
    ''' </summary>
    Public selectvalue As Integer
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Me.ComboBox1.Text = "FGX-2000(double)" Then
            ' Only the FGX-2000(double) entry gets the "SOUR1:" channel prefix; every other model
            ' gets an empty prefix.
            SelectChannel = "SOUR1:"
        Else
            SelectChannel = ""
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub dlgSelectAFG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub dlgSelectAFG_UnLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub OK_Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The text is upper-cased to match the Case labels; every model other than the two AFG3000
        ' entries falls to Case Else.
        Select Case UCase(Me.ComboBox1.Text)
            Case "AFG3000(SINGLE)"
                SampRateMax = 200 ' Unit (MSa/s)
                selectvalue = 0
                DefaultPoints = 1024 * 1024 'Total points, not max points
                DefaultVpp = 32767 '32767 is the highest amplitude values can be edited.
                mdiMain.GPIBToolStripMenuItem.Enabled = True
                mdiMain.RS232ToolStripMenuItem.Enabled = True
                dlgOption.Label2.Visible = True
                dlgOption.cboGPIBDescript.Visible = True
            Case "AFG3000(DOUBLE)"
                SampRateMax = 250 ' Unit (MSa/s)
                selectvalue = 0
                DefaultPoints = 1024 * 1024 'Total points, not max points
                DefaultVpp = 32767 '32767 is the highest amplitude values can be edited.
                mdiMain.GPIBToolStripMenuItem.Enabled = True
                mdiMain.RS232ToolStripMenuItem.Enabled = True
                dlgOption.Label2.Visible = True
                dlgOption.cboGPIBDescript.Visible = True
            Case Else
                ' Within the other models, FGX-2000(double) has import enabled and a 120 MSa/s
                ' cap, while the rest get 20 MSa/s.
                If Me.ComboBox1.Text = "FGX-2000(double)" Then
                    mdiMain.ImportAFGToolStripButton.Enabled = True
                    mdiMain.ImportAFGToolStripMenuItem.Enabled = True
                    SampRateMax = 120
                Else
                    mdiMain.ImportAFGToolStripButton.Enabled = False
                    mdiMain.ImportAFGToolStripMenuItem.Enabled = False
                    SampRateMax = 20 ' Unit (MSa/s)
                End If
                selectvalue = 1
                DefaultPoints = 4096 'Total points, not max points
                DefaultVpp = 511 '511 is the highest amplitude values can be edited.
                mdiMain.GPIBToolStripMenuItem.Enabled = False
                mdiMain.RS232ToolStripMenuItem.Enabled = False
                dlgOption.Label2.Visible = False
                dlgOption.cboGPIBDescript.Visible = False
        End Select
        mdiMain.Text = UCase(Me.ComboBox1.Text) + " Arbitrary Waveform Editing Software (Ver:" + _
        My.Application.Info.Version.ToString() + ")"

        ' afgselectvalue is read by dlgSampleRate to cap the length at 4096 when selectvalue is 1.
        afgselectvalue = Me
        mdiMain.SelectAFGOnNew = False
        ' All limits and afgselectvalue are assigned before the new editing window is shown.
        mdiMain.ShowNewActiveForm(True)
        mdiMain.MenuStrip1.Enabled = True
        mdiMain.ToolStrip1.Enabled = True
        mdiMain.WaveFormToolsToolStrip.Enabled = True
        mdiMain.FileToolStrip.Enabled = True
        mdiMain.EditToolStrip.Enabled = True
        Me.Close()

    End Sub
End Class
