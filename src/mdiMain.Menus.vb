' Main MDI window handlers for a waveform editor's menus and tool strips. The constructor sets
' default grid values and docks the tool strips. Load then reopens the saved file folder, grid,
' interface and COM-port settings, and FormClosing writes the folder and interface settings back.
' File handlers move curves between CSV files and child windows through ReadArbFile and
' WriteToArbFile. Edit, view and print handlers act on the active child through the shared
' ActiveForm1 reference, so most of them first require an MDI child to be open. Tool-mode handlers
' keep each menu item and its matching button checked in step. Option Compare Text makes "=" on
' strings ignore case, as in the "RS232" and "Form1" tests below.
Option Compare Text
Imports NationalInstruments.NI4882
Imports System.Runtime.InteropServices
Partial Public Class mdiMain
  Inherits System.Windows.Forms.Form

#Region "Global Variables"
  ''' <summary>
  ''' Holds the four tool strips as one panel docked at the top of the window.
  ''' </summary>
  Dim TopTSPanel As New System.Windows.Forms.ToolStripPanel
  ''' <summary>
  ''' Kept as a field, not a local, so the dialog remembers the last file name between saves.
  ''' </summary>
  Dim SaveFileDialog As New System.Windows.Forms.SaveFileDialog
  ''' <summary>
  ''' True picks the English message strings in the handlers below and False picks the Chinese ones.
  ''' </summary>
  Public languageOK As Boolean = True
  Public PageMargin As New System.Drawing.Printing.Margins
  ''' <summary>
  ''' Written by the page setup handler from the dialog's landscape choice.
  ''' </summary>
  Public PageLandscape As Boolean = True
  ''' <summary>
  ''' Read by ShowNewForm: True asks for an instrument through dlgSelectAFG, and False opens a blank
  ''' waveform window at once.
  ''' </summary>
  Public SelectAFGOnNew As Boolean = True
#End Region

  Public Sub New()
    InitializeComponent()
    ' These grid values are only starting defaults, because mdiMain_Load overwrites each one from
    ' My.Settings. Both axes have ten sub-divisions per main division: 100000/10000 on X and
    ' 0.2/0.02 on Y.
    XGridlineAuto = True
    YGridlineAuto = True
    XSubGridlineVisible = True
    XGridlineVisible = True
    YSubGridlineVisible = True
    YGridlineVisible = True
    XGridlineSpacing = 100000
    XSubGridlineSpacing = 10000
    YGridlineSpacing = 0.2
    YSubGridlineSpacing = 0.02
    ' The panel must be docked and filled before it is added to Controls, so the tool strips
    ' appear together under the menu.
    TopTSPanel.Dock = DockStyle.Top
    TopTSPanel.Join(WaveFormToolsToolStrip)
    TopTSPanel.Join(ToolStrip1)
    TopTSPanel.Join(FileToolStrip)
    TopTSPanel.Join(EditToolStrip)
    Me.Controls.Add(TopTSPanel)
    ' The menu strip is added after the tool strip panel so that it docks outermost, above the
    ' tool strips. Mono's Add leaves a control that is already there in place, where .NET sends it
    ' to the back, so it is sent there.
    Me.Controls.Add(MenuStrip1)
    MenuStrip1.SendToBack()
  End Sub

  ''' <summary>
  ''' Handles New from both the menu and the toolbar, and mdiMain_Load also calls it with Nothing
  ''' arguments.
  ''' </summary>
  Sub ShowNewForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, NewToolStripButton.Click
    If SelectAFGOnNew Then
      ' Show is modeless, so this returns at once and no child window is created here. Setting
      ' Owner keeps the dialog above the main window.
      dlgSelectAFG.Show()
      dlgSelectAFG.Owner = Me
      dlgSelectAFG.Focus()
    Else
      ShowNewActiveForm()
    End If
  End Sub
  ''' <summary>
  ''' Creates and shows a blank waveform child. ShowSample is passed through to the child's
  ''' ShowSampleRate.
  ''' </summary>
  Public Sub ShowNewActiveForm(Optional ByVal ShowSample As Boolean = True)
    Dim ChildForm As Form1
    ' Create a new instance of the form to be created.
    ChildForm = New Form1()
    ' Set the Parent Form of the Child window.
    ChildForm.MdiParent = Me
    ' Increment the counter for new child windows.
    m_ChildFormNumber = m_ChildFormNumber + 1
    ' Set the caption to differentiate between windows.
    ChildForm.Text = "Wave Form " & m_ChildFormNumber
    ChildForm.ShowSampleRate = ShowSample
    ChildForm.Show()
    ' Lets the new child handle its pending show and paint messages before the caller continues.
    Application.DoEvents()
  End Sub

  ''' <summary>
  ''' Loads a CSV curve. The user then chooses between a new window holding the curve and pasting it
  ''' into the current window.
  ''' </summary>
  Private Sub OpenFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
    Dim OpenFileDialog As New System.Windows.Forms.OpenFileDialog
    Dim Points() As Double
    Dim FileName As String
    Dim WaveForm As Form1
    Dim MsgString, TempString As String
    OpenFileDialog.InitialDirectory = FileFolder
    OpenFileDialog.Filter = "Curve File (*.CSV)|*.CSV"
    If OpenFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
      FileName = OpenFileDialog.FileName
      ' The folder is remembered as soon as a file is picked, even when the read below fails.
      FileFolder = My.Computer.FileSystem.GetParentPath(FileName)
      ' A failed read ends the handler with nothing opened or pasted.
      If Not ReadArbFile(FileName, Points) Then
        Exit Sub
      End If
      If languageOK Then MsgString = "Do you want to open a new window?" Else MsgString = "开启一个新窗口？"
      If MsgBox(MsgString, MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
        WaveForm = New Form1()
        WaveForm.MdiParent = Me
        ' SRate, WaveLength and WaveStart are read after ReadArbFile returns. The sample-rate
        ' limit is SampRateMax times one million, so a SampRateMax of 100 allows up to
        ' 100,000,000. On rejection the new window is never shown and the caption counter is not
        ' advanced.
        If SRate > SampRateMax * 1000000.0# Or WaveLength > DefaultPoints Then
          If languageOK Then TempString = "sample rate OR length too long,please select again" Else TempString = "采样率或者长度太大，请重新选择"
          MsgBox(TempString, Nothing, Nothing)
          Return
        End If
        ' Increment the counter for new child windows.
        m_ChildFormNumber = m_ChildFormNumber + 1
        ' Set the caption to differentiate between windows.
        WaveForm.Text = "Wave Form " & m_ChildFormNumber
        WaveForm.ShowSelectAFG = False
        WaveForm.ShowSampleRate = False
        WaveForm.SampleRate = SRate
        WaveForm.Show()
        ' The "Wave Form n" caption set above is replaced here by the file name, but the counter
        ' still advanced.
        WaveForm.Text = My.Computer.FileSystem.GetName(FileName)
        ActiveFormToolStripLabel.Text = WaveForm.Text
        ' EndPosition is the index of the last loaded point. WaveStart 0 with WaveLength 1000
        ' gives 999.
        WaveForm.EndPosition = WaveStart + WaveLength - 1
        WaveForm.InsertPosition = WaveForm.EndPosition
        ' Points is copied from index 0 of the child's Pts. Pts must hold at least Points.Length
        ' values, or Array.Copy throws.
        Array.Copy(Points, 0, WaveForm.Pts, 0, Points.Length)
        ' The edit window is kept at least 8 points wide. EndPosition 5 gives width 8, and
        ' EndPosition 999 gives width 999.
        If WaveForm.EndPosition > 8 Then
          WaveForm.EditWidth = WaveForm.EndPosition
        Else
          WaveForm.EditWidth = 8
        End If
        WaveForm.RedrawForm(True)
        ' Runs after the redraw, so the loaded wave is recorded as an undo point.
        WaveForm.SaveToUndo()
      Else
        ' Answering No pastes the curve into the active waveform window at once.
        ActiveForm1.PasteWave(Points, True)
      End If
    End If
  End Sub
  ''' <summary>
  ''' Save, Save As and the toolbar Save all open the save dialog. A non-empty X selection saves
  ''' only that span, and otherwise the whole wave from 0 to EndPosition is saved.
  ''' </summary>
  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click, SaveToolStripMenuItem.Click, SaveToolStripButton.Click
    Dim TempString, MsgString As String
    Dim SaveSelect As Boolean = False
    If ActiveMdiChild Is Nothing Then Exit Sub
    Dim FileName As String
    Dim Start, Length, Stop1 As Long
    ' Equal start and end mean there is no selection, and then the whole wave is written.
    If ActiveForm1.SelectStartX <> ActiveForm1.SelectEndX Then
      Start = ActiveForm1.SelectStartX
      Stop1 = ActiveForm1.SelectEndX
      Length = 0
      SaveSelect = True
    Else
      Start = 0
      Stop1 = ActiveForm1.EndPosition
      Length = 0
      SaveSelect = False
    End If
    SaveFileDialog.InitialDirectory = FileFolder
    SaveFileDialog.Filter = "Curve File (*.csv)|*.csv"
    ' False leaves the process's current directory at the folder the user chose.
    SaveFileDialog.RestoreDirectory = False
    If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
      FileName = SaveFileDialog.FileName
      FileFolder = My.Computer.FileSystem.GetParentPath(FileName)
      ' Length is 0 in both branches. Start and Stop1 mark the range written from Pts.
      WriteToArbFile(FileName, ActiveForm1.Pts, Start, Stop1, Length)
      ActiveForm1.Text = My.Computer.FileSystem.GetName(FileName)
      ActiveFormToolStripLabel.Text = ActiveForm1.Text
      If SaveSelect Then
        If languageOK Then
          ' The reported length counts both ends. Start 100 and Stop1 199 give 100 points.
          TempString = "The selection is saved to """ + FileName + """." + vbCrLf + "Selection" + vbTab + vbTab + "start:" +
          CStr(Start) + vbCrLf + vbTab + vbTab + "length:" + CStr(Stop1 - Start + 1) + vbCrLf
        Else
          TempString = "文件保存在""" + FileName + """." + vbCrLf + "文件" + vbTab + vbTab + "起始点：" +
          CStr(Start) + vbCrLf + vbTab + vbTab + "长度：" + CStr(Stop1 - Start + 1) + vbCrLf
        End If
        MsgBox(TempString, Nothing, Nothing)
      Else
        If languageOK Then MsgString = "The wave is saved to " Else MsgString = "波形保存于："
        MsgBox(MsgString + """" + FileName + """.", Nothing, Nothing)
      End If
    End If
  End Sub


  Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

  End Sub


  Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    Application.Exit()
  End Sub


  ''' <summary>
  ''' The menu item's Checked state decides whether ToolStrip1 is shown.
  ''' </summary>
  Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
    ToolStrip1.Visible = ToolBarToolStripMenuItem.Checked
  End Sub

  ''' <summary>
  ''' Runs on CheckedChanged rather than Click, so the strip follows the check mark whatever changed
  ''' it.
  ''' </summary>
  Private Sub WaveFormToolsToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WaveFormToolsToolStripMenuItem.CheckedChanged
    WaveFormToolsToolStrip.Visible = WaveFormToolsToolStripMenuItem.Checked
  End Sub

  ''' <summary>
  ''' The status bar item shows or hides SelectedToolStrip.
  ''' </summary>
  Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
    SelectedToolStrip.Visible = StatusBarToolStripMenuItem.Checked
  End Sub

  Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
    LayoutMdi(MdiLayout.Cascade)
  End Sub


  Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
    LayoutMdi(MdiLayout.TileVertical)
  End Sub


  Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
    LayoutMdi(MdiLayout.TileHorizontal)
  End Sub


  Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
    LayoutMdi(MdiLayout.ArrangeIcons)
  End Sub


  Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
    ' Close all child forms of the parent.
    Dim ChildForm As Form
    ' MdiChildren returns a new array, so closing forms inside the loop does not disturb the
    ' enumeration.
    For Each ChildForm In Me.MdiChildren
      ChildForm.Close()
    Next
  End Sub

  Private Sub mdiMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

  End Sub

  ''' <summary>
  ''' Only the file folder and the instrument connection settings are written back here. The grid
  ''' values read in mdiMain_Load are not.
  ''' </summary>
  Private Sub mdiMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    My.Settings.ArbFileFolder = FileFolder
    My.Settings.AFGComPort = AFGCOMPortName
    My.Settings.SelectedInterface = SelectedInterface
    My.Settings.AFGGPIBName = AFGGPIBDescript
    My.Settings.AFGUSBName = AFGUSBDescript
  End Sub

  ''' <summary>
  ''' Sets the caption from the assembly version and records the client size before any child
  ''' exists. The first window is requested before the saved folder and grid settings are read.
  ''' </summary>
  Private Sub mdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Text = "Arbitrary Waveform Editing Software (Ver:" +
          My.Application.Info.Version.ToString + ")"
    DefaultFormSize = Me.ClientSize
    ShowNewForm(Nothing, Nothing)
    FileFolder = My.Settings.ArbFileFolder
    ' A saved folder that no longer exists falls back to My Documents.
    If Not My.Computer.FileSystem.DirectoryExists(FileFolder) Then FileFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    XGridlineAuto = My.Settings.XGridlineAuto
    XGridlineVisible = My.Settings.XGridlineVisible
    XSubGridlineVisible = My.Settings.XSubGridlineVisible
    XGridlineSpacing = My.Settings.XGridlineSpacing
    XSubGridlineSpacing = My.Settings.XSubGridlineSpacing
    YGridlineAuto = My.Settings.YGridlineAuto
    YGridlineVisible = My.Settings.YGridlineVisible
    YSubGridlineVisible = My.Settings.YSubGridlineVisible
    YGridlineSpacing = My.Settings.YGridlineSpacing
    YSubGridlineSpacing = My.Settings.YSubGridlineSpacing
    GridBackgroundColor = My.Settings.BackgroundColor
    GridPrimaryColor = My.Settings.PrimaryColor
    GridSecondaryColor = My.Settings.SecondaryColor
    AFGCOMPortName = My.Settings.AFGComPort
    AFGGPIBDescript = My.Settings.AFGGPIBName
    AFGUSBDescript = My.Settings.AFGUSBName
    SelectedInterface = My.Settings.SelectedInterface
    ' The COM port list is checked only when the saved interface is RS232. That comparison ignores
    ' case under Option Compare Text.
    SetSelectedInterface(SelectedInterface)
    If SelectedInterface = "RS232" Then
      Dim i As Integer
      Dim Found As Boolean = False
      ' When ListComPorts returns False, the RS232 item is unchecked and disabled. The saved port
      ' name is then kept as it was.
      If Not ListComPorts(MyComPortList) Then
        RS232ToolStripMenuItem.Checked = False
        RS232ToolStripMenuItem.Enabled = False
      Else
        RS232ToolStripMenuItem.Checked = True
        RS232ToolStripMenuItem.Enabled = True
        For i = 0 To UBound(MyComPortList)
          ' Ports are matched without regard to case, so a saved "com3" matches "COM3".
          If LCase(MyComPortList(i)) = LCase(AFGCOMPortName) Then
            Found = True
            Exit For
          End If
        Next
        ' A saved port that is no longer present is replaced by the first listed port.
        If Not Found Then AFGCOMPortName = MyComPortList(0)
      End If
    End If
  End Sub


  ''' <summary>
  ''' Zooms to the selection only when it has positive width and height. Select All sets SelectEndY
  ''' below SelectStartY, so Zoom In after Select All calls ZoomIn instead.
  ''' </summary>
  Private Sub ZoomInToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomInToolStripMenuItem.Click, ZoomInToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    If (ActiveForm1.SelectEndX - ActiveForm1.SelectStartX > 0) And (ActiveForm1.SelectEndY - ActiveForm1.SelectStartY > 0) Then
      ActiveForm1.ZoomToSelect()
    Else
      ActiveForm1.ZoomIn()
    End If
  End Sub


  Private Sub ViewAllToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewAllToolStripMenuItem.Click, ViewAllToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveForm1.ViewAll()
  End Sub

  Private Sub ZoomOutToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomOutToolStripMenuItem.Click, ZoomOutToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveForm1.ZoomOut()
  End Sub


  Private Sub LeftToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftToolStripButton.Click, LeftToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ' The name test ignores case. ActiveForm1 is re-pointed at the active child before it is used.
    If ActiveMdiChild.Name = "Form1" Then
      ActiveForm1 = CType(ActiveMdiChild, Form1)
      ' Pans left by one X division and stops at 0. EditLeft 50 with EditXDiv 100 becomes 0, and
      ' the view stays ten divisions, 1000 points, wide.
      ActiveForm1.EditLeft = ActiveForm1.EditLeft - ActiveForm1.EditXDiv
      If ActiveForm1.EditLeft < 0 Then ActiveForm1.EditLeft = 0
      ActiveForm1.EditWidth = ActiveForm1.EditXDiv * 10
      ' Each pan is recorded as an undo point before the redraw.
      ActiveForm1.SaveToUndo()
      ActiveForm1.RedrawForm(True)
    End If
  End Sub


  Private Sub RightToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightToolStripButton.Click, RightToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    If ActiveMdiChild.Name = "Form1" Then
      ActiveForm1 = CType(ActiveMdiChild, Form1)
      ActiveForm1.EditLeft = ActiveForm1.EditLeft + ActiveForm1.EditXDiv
      ' Keeps the ten-division view inside DefaultPoints. When it would run past the end, EditLeft
      ' becomes DefaultPoints minus ten divisions.
      If ActiveForm1.EditLeft + 10 * ActiveForm1.EditXDiv > DefaultPoints Then ActiveForm1.EditLeft = DefaultPoints - 10 * ActiveForm1.EditXDiv
      ActiveForm1.EditWidth = ActiveForm1.EditXDiv * 10
      ActiveForm1.SaveToUndo()
      ActiveForm1.RedrawForm(True)
    End If
  End Sub

  Private Sub UpToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpToolStripButton.Click, UpToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    If ActiveMdiChild.Name = "Form1" Then
      ActiveForm1 = CType(ActiveMdiChild, Form1)
      ' Moves the eight-division vertical view up by one Y division. The top is capped at
      ' DefaultVpp. The bottom, eight divisions below the top, is kept at or above -DefaultVpp by
      ' raising the top.
      ActiveForm1.EditTop = ActiveForm1.EditTop + ActiveForm1.EditYDiv
      If ActiveForm1.EditTop > DefaultVpp Then ActiveForm1.EditTop = DefaultVpp
      If ActiveForm1.EditTop - 8 * ActiveForm1.EditYDiv < -DefaultVpp Then ActiveForm1.EditTop = ActiveForm1.EditYDiv * 8 - DefaultVpp
      ActiveForm1.EditHeight = ActiveForm1.EditYDiv * 8
      ActiveForm1.SaveToUndo()
      ActiveForm1.RedrawForm(True)
    End If
  End Sub


  Private Sub DownToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownToolStripButton.Click, DownToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    If ActiveMdiChild.Name = "Form1" Then
      ActiveForm1 = CType(ActiveMdiChild, Form1)
      ' Same two clamps as Up. Moving down past the bottom raises EditTop back to 8 * EditYDiv -
      ' DefaultVpp.
      ActiveForm1.EditTop = ActiveForm1.EditTop - ActiveForm1.EditYDiv
      If ActiveForm1.EditTop > DefaultVpp Then ActiveForm1.EditTop = DefaultVpp
      If ActiveForm1.EditTop - 8 * ActiveForm1.EditYDiv < -DefaultVpp Then ActiveForm1.EditTop = ActiveForm1.EditYDiv * 8 - DefaultVpp
      ActiveForm1.EditHeight = ActiveForm1.EditYDiv * 8
      ActiveForm1.SaveToUndo()
      ActiveForm1.RedrawForm(True)
    End If
  End Sub


  ''' <summary>
  ''' Cursor and Hand act as a radio pair: choosing either one clears every other tool, in both the
  ''' menu and the toolbar.
  ''' </summary>
  Private Sub CursorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorToolStripMenuItem.Click, CursorToolStripButton.Click
    CursorToolStripMenuItem.Checked = True
    CursorToolStripButton.Checked = True
    HandToolStripMenuItem.Checked = False
    HandToolStripButton.Checked = False
    PenToolStripMenuItem.Checked = False
    LineToolStripMenuItem.Checked = False
    PenToolStripButton.Checked = False
    LineToolStripButton.Checked = False
  End Sub


  Private Sub HandToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HandToolStripMenuItem.Click, HandToolStripButton.Click
    HandToolStripMenuItem.Checked = True
    HandToolStripButton.Checked = True
    CursorToolStripMenuItem.Checked = False
    CursorToolStripButton.Checked = False
    PenToolStripMenuItem.Checked = False
    LineToolStripMenuItem.Checked = False
    PenToolStripButton.Checked = False
    LineToolStripButton.Checked = False
  End Sub


  Private Sub LineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LineToolStripMenuItem.Click, LineToolStripButton.Click
    ' Line toggles, and its new state is read from the button, which is kept equal to the menu
    ' item. Turning Line off falls back to Cursor. Pen and Hand are always cleared.
    Dim IsOn As Boolean = Not LineToolStripButton.Checked
    LineToolStripMenuItem.Checked = IsOn
    LineToolStripButton.Checked = IsOn
    If IsOn Then
      CursorToolStripMenuItem.Checked = False
      CursorToolStripButton.Checked = False
    Else
      CursorToolStripMenuItem.Checked = True
      CursorToolStripButton.Checked = True
    End If
    PenToolStripMenuItem.Checked = False
    PenToolStripButton.Checked = False
    HandToolStripMenuItem.Checked = False
    HandToolStripButton.Checked = False
  End Sub


  Private Sub PenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PenToolStripMenuItem.Click, PenToolStripButton.Click
    ' Pen toggles like Line. With Pen already on, a click gives IsOn False, so Cursor becomes
    ' checked again.
    Dim IsOn As Boolean = Not PenToolStripButton.Checked
    PenToolStripMenuItem.Checked = IsOn
    PenToolStripButton.Checked = IsOn
    If IsOn Then
      CursorToolStripMenuItem.Checked = False
      CursorToolStripButton.Checked = False
    Else
      CursorToolStripMenuItem.Checked = True
      CursorToolStripButton.Checked = True
    End If
    LineToolStripMenuItem.Checked = False
    LineToolStripButton.Checked = False
    HandToolStripMenuItem.Checked = False
    HandToolStripButton.Checked = False
  End Sub

  Private Sub SineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SineToolStripMenuItem.Click, SineToolStripButton.Click
    ' The WaveForms value is used directly as the combo box index, so the combo's item order must
    ' match the enum. The dialog is then shown modally with this window as owner.
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.Sine
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub TriangleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TriangleToolStripMenuItem.Click, TriangleToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.Triangle
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub SquareToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SquareToolStripMenuItem.Click, SquareToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.Square
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub RampToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RampToolStripMenuItem.Click, RampToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.Ramps
    dlgWaveformSetting.ShowDialog(Me)
  End Sub

  Private Sub SincToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SincToolStripMenuItem.Click, SincToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.Sinc
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub ExpRiseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpRiseToolStripMenuItem.Click, ExpRiseToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.ExpRise
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub ExpFallToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpFallToolStripMenuItem.Click, ExpFallToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.ExpFall
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub NormalNoiseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NormalNoiseToolStripMenuItem.Click, NoiseToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.NormalNoise
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  ''' <summary>
  ''' This handler and the Rayleigh one have only menu items and no toolbar button.
  ''' </summary>
  Private Sub GaussianNoiseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GaussianNoiseToolStripMenuItem.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.GaussianNoise
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub RayleighNoiseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RayleighNoiseToolStripMenuItem.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.RayleighNoise
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub DCToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DCToolStripMenuItem.Click, DCToolStripButton.Click
    dlgWaveformSetting.cboWaveform.SelectedIndex = WaveForms.DCpulse
    dlgWaveformSetting.ShowDialog(Me)
  End Sub


  Private Sub ClearToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click, ClearToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveForm1.ClearWave()
  End Sub


  Private Sub CutToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click, CutToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveForm1.CutWave(True)
  End Sub


  Private Sub UndoToolStripButton_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoToolStripButton.EnabledChanged
    ' Mirrors the button's Enabled onto the menu item. The inequality test means the mirrored
    ' change, which raises the other handler, finds both equal and stops there.
    If UndoToolStripButton.Enabled <> UndoToolStripMenuItem.Enabled Then UndoToolStripMenuItem.Enabled = UndoToolStripButton.Enabled
  End Sub

  Private Sub UndoToolStripMenuItem_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.EnabledChanged
    ' Mirrors the menu item's Enabled onto the button.
    If UndoToolStripButton.Enabled <> UndoToolStripMenuItem.Enabled Then UndoToolStripButton.Enabled = UndoToolStripMenuItem.Enabled
  End Sub


  Private Sub RedoToolStripButton_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoToolStripButton.EnabledChanged
    ' Keeps the Redo menu item in step with the Redo button.
    If RedoToolStripButton.Enabled <> RedoToolStripMenuItem.Enabled Then RedoToolStripMenuItem.Enabled = RedoToolStripButton.Enabled
  End Sub


  Private Sub RedoToolStripMenuItem_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.EnabledChanged
    ' Keeps the Redo button in step with the Redo menu item.
    If RedoToolStripButton.Enabled <> RedoToolStripMenuItem.Enabled Then RedoToolStripButton.Enabled = RedoToolStripMenuItem.Enabled
  End Sub


  Private Sub PasteToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ' CopyPts is not a member of the child, so the same buffer is pasted into whichever window is
    ' active.
    ActiveForm1.PasteWave(CopyPts, True)
  End Sub


  Private Sub CopyToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, CopyToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveForm1.CopyWave()
  End Sub


  Private Sub UndoToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click, UndoToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveForm1.UndoWave()
  End Sub


  Private Sub RedoToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click, RedoToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveForm1.RedoWave()
  End Sub
  Private Sub PrintToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click, PrintToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    PrintDialog1.Document = PrintDocument1
    PrintDialog1.AllowCurrentPage = True
    ' Printing goes ahead only when the dialog returns OK and the chosen printer settings are
    ' valid.
    If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK And PrintDocument1.PrinterSettings.IsValid Then
      ' The default controller of .NET; under Mono a preview leaves its own on the document.
      PrintDocument1.PrintController = New PrintControllerWithStatusDialog(New Printing.StandardPrintController)
      PrintDocument1.Print()
    End If
  End Sub

  Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
    Dim dest_rect As Rectangle
    ' Prints the active child's bitmap 1000 page units wide and keeps its aspect ratio. An 800 by
    ' 600 bitmap gives a 1000 by 750 rectangle. HasMorePages is never set, so one page prints.
    Dim bm_width As Single = ActiveForm1.MP.Mybmp.Width
    Dim bm_height As Single = ActiveForm1.MP.Mybmp.Height
    Dim dest_width As Single = 1000
    ' The Single results are converted to Integer when the Rectangle is built.
    Dim dest_height As Single = dest_width *
        bm_height / bm_width
    dest_rect = New Rectangle(
        0,
        0,
        dest_width,
        dest_height)

    ' The whole bitmap into dest_rect; Mono scales the source-rectangle overload in points, not
    ' in the page's 1/100 inch.
    e.Graphics.DrawImage(ActiveForm1.MP.Mybmp, dest_rect)

  End Sub
  ''' <summary>
  ''' Unlike Print, this does not check for an open child, yet PrintPage draws from ActiveForm1.
  ''' </summary>
  Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
    PrintPreviewDialog1.Document = PrintDocument1
    ' Under Mono the preview keeps a status-dialog controller that a print left, and prints to
    ' the printer instead of the preview.
    PrintDocument1.PrintController = New Printing.StandardPrintController
    PrintPreviewDialog1.ShowDialog()
  End Sub

  Private Sub PrintSetupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintSetupToolStripMenuItem.Click
    PageSetupDialog1.Document = PrintDocument1
    PageSetupDialog1.EnableMetric = True
    ' Setting Landscape before each show makes the dialog open in landscape every time, whatever
    ' was chosen before.
    PageSetupDialog1.PageSettings.Landscape = True
    PageSetupDialog1.ShowDialog()
    PageLandscape = PageSetupDialog1.PageSettings.Landscape
  End Sub

  Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
      If ActiveMdiChild Is Nothing Then Exit Sub
      ' The selection covers every point from 0 to DefaultPoints and runs from the top at
      ' DefaultVpp down to -DefaultVpp.
      ActiveForm1.SelectStartX = 0
      ActiveForm1.SelectStartY = DefaultVpp
      ActiveForm1.SelectEndX = DefaultPoints
      ActiveForm1.SelectEndY = -DefaultVpp
      ActiveForm1.RedrawForm(True)
    End Sub
  End Class
