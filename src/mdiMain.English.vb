' Switches the main window's user-interface text to English when the English language item is
' clicked. A single handler sets the languageOK flag and then, in one pass, rewrites menu
' captions, tool-strip tooltips and labels, and the captions of controls on dlgGridlines, dlgMath,
' dlgOption, dlgSampleRate, dlgSelectAFG, dlgSetDUTSampleRate, dlgWaveformSetting and
' frmSendOutProgress. Nothing is read back or checked, so running it again simply reassigns the
' same strings. The three other handlers are wired to tool-strip click events but have empty
' bodies.
Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works purely by assignment: each control's Text or ToolTipText is overwritten in turn. Only
    ''' controls named here change language, so any new menu item, button or dialog control needs
    ''' its own line added here to follow a switch to English.
    ''' </summary>
    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        ' Set before any caption changes; the flag is assigned unconditionally, so it ends up True
        ' whatever language was showing before.
        languageOK = True
        ' In menu text the ampersand marks the following letter as the Alt access key, so
        ' "File(&F)" opens with Alt+F. Letters within one menu level should stay distinct: the
        ' File items use N, O, S, A, P, V and X.
        FileMenu.Text = "File(&F)"
        NewToolStripMenuItem.Text = "New(&N)"
        OpenToolStripMenuItem.Text = "Open(&O)"
        SaveToolStripMenuItem.Text = "Save(&S)"
        SaveAsToolStripMenuItem.Text = "Save as(&A)"
        ImportAFGToolStripMenuItem.Text = "Import AFG Waveform"
        SendOutToolStripMenuItem.Text = "Sending to AFG"
        PrintToolStripMenuItem.Text = "Print(&P)"
        PrintPreviewToolStripMenuItem.Text = "Print Preview(&V)"
        PrintSetupToolStripMenuItem.Text = "Page Setup..."
        ExitToolStripMenuItem.Text = "Exit(&X)"
        EditMenu.Text = "Edit(&E)"
        UndoToolStripMenuItem.Text = "Undo(&U)"
        RedoToolStripMenuItem.Text = "Redo(&R)"
        CutToolStripMenuItem.Text = "Cut(&T)"
        CopyToolStripMenuItem.Text = "Copy(&C)"
        PasteToolStripMenuItem.Text = "Paste(&P)"
        CursorToolStripMenuItem.Text = "Cursor"
        ClearAllToolStripMenuItem.Text = "Clear All"
        SelectAllToolStripMenuItem.Text = "Select All(&A)"
        LineToolStripMenuItem.Text = "Line"
        PenToolStripMenuItem.Text = "Draw"
        ' The Waveforms menu uses R as its access key, not W, since W is taken by the Window menu
        ' below.
        WaveformMenu.Text = "Waveforms(&R)"
        ViewMenu.Text = "View"
        FileToolStripMenuItem.Text = "File Tools Palette(&F)"
        EditToolStripMenuItem.Text = "Edit Tools Palette(&E)"
        ToolBarToolStripMenuItem.Text = "View Tools Palette(&G)"
        WaveFormToolsToolStripMenuItem.Text = "Waveform Tools Palette(&V)"
        StatusBarToolStripMenuItem.Text = "Status Palette(&S)"
        ZoomInToolStripMenuItem.Text = "Zoom In"
        ZoomOutToolStripMenuItem.Text = "Zoom Out"
        ViewSelectedToolStripMenuItem.Text = "View Selected"
        ViewAllToolStripMenuItem.Text = "View All "
        LeftToolStripMenuItem.Text = "Move Left"
        RightToolStripMenuItem.Text = "Move Right"
        UpToolStripMenuItem.Text = "Move Up"
        DownToolStripMenuItem.Text = "Move Down"
        HandToolStripMenuItem.Text = "Hand"
        GridlinesToolStripMenuItem.Text = "Gridlines"
        PeriodOrNumberToolStripMenuItem.Text = "Period or Number"
        ' This generically named item receives the "Math" caption; the Add, Subtract, Multiply,
        ' Absolute, Invert, Mirror and Expand To Fit captions follow it.
        ToolStripMenuItem1.Text = "Math"
        AddToolStripMenuItem.Text = "Add..."
        SubtractToolStripMenuItem.Text = "Subtract..."
        MultiplyToolStripMenuItem.Text = "Multiply..."
        AbsoluteToolStripMenuItem.Text = "Absolute"
        InvertToolStripMenuItem.Text = "Invert"
        MirrorToolStripMenuItem.Text = "Mirror"
        ExpandToFitToolStripMenuItem.Text = "Expand To Fit"
        SetupToolStripMenuItem.Text = "Setup(&S)"
        ConfigIOToolStripMenuItem.Text = "Config I/O ..."
        MachineSampleRateToolStripMenuItem.Text = "Machine Sample Rate"
        ApplicationsToolStripMenuItem.Text = "Applications(&A)"
        ResponseWithGDSToolStripMenuItem.Text = "Response (With GDS)"
        OptionsToolStripMenuItem.Text = "Options...(&O)"
        SelectAFGToolStripMenuItem.Text = "Select AFG"
        LanguageToolStripMenuItem.Text = "Language"
        EnglishToolStripMenuItem.Text = "English"
        ChineseSimplifiedToolStripMenuItem.Text = "Chinese(Simplified)"
        ChineseTraditionalToolStripMenuItem.Text = "Chinese(Traditional)"
        WindowsMenu.Text = "Window(&W)"
        NewWindowToolStripMenuItem.Text = "New Widow(&N)"
        CascadeToolStripMenuItem.Text = "Cascade(&C)"
        TileVerticalToolStripMenuItem.Text = "Tile Vertical(&V)"
        TileHorizontalToolStripMenuItem.Text = "Tile Horizontal(&H)"
        CloseAllToolStripMenuItem.Text = "Close All(&L)"
        ArrangeIconsToolStripMenuItem.Text = "Arrange Icons(&A)"
        HelpMenu.Text = "Help(&H)"
        ' Unlike the other items, the access-key marker sits directly before the word rather than
        ' in parentheses, so the underlined letter is the C of "Contents".
        ContentsToolStripMenuItem.Text = "&Contents"
        IndexToolStripMenuItem.Text = "Index(&I)"
        SearchToolStripMenuItem.Text = "Search(&S)..."
        AboutToolStripMenuItem.Text = "About(&A)..."

        ' Toolbar buttons get ToolTipText rather than Text, so only the text shown on hover
        ' changes and the buttons' Text property is left untouched.
        ZoomInToolStripButton.ToolTipText = "Zoom In"
        ZoomOutToolStripButton.ToolTipText = "Zoom Out"
        ViewAllToolStripButton.ToolTipText = "View All"
        LeftToolStripButton.ToolTipText = "Move Left"
        RightToolStripButton.ToolTipText = "Move Right"
        UpToolStripButton.ToolTipText = "Move Up"
        DownToolStripButton.ToolTipText = "Move Down"
        HandToolStripButton.ToolTipText = "Hand"
        PenToolStripButton.ToolTipText = "Draw"
        LineToolStripButton.ToolTipText = "Line"
        SendToAFGToolStripButton.ToolTipText = "Sending to AFG"
        ImportAFGToolStripButton.ToolTipText = "Import AFG Waveform"
        SetupToolStripButton.ToolTipText = "Setup"
        NewToolStripButton.ToolTipText = "New"
        OpenToolStripButton.ToolTipText = "Open"
        SaveToolStripButton.ToolTipText = "Save"
        PrintToolStripButton.ToolTipText = "Print"
        CutToolStripButton.ToolTipText = "Cut"
        CopyToolStripButton.ToolTipText = "Copy"
        PasteToolStripButton.ToolTipText = "Paste"
        UndoToolStripButton.ToolTipText = "Undo"
        RedoToolStripButton.ToolTipText = "Redo"
        CursorToolStripButton.ToolTipText = "Cursor"
        ClearToolStripButton.ToolTipText = "Clear"
        ' Tool-strip labels show their Text on the strip itself, so they are set through Text
        ' instead of tooltips.
        ToolStripLabel6.Text = "Active Form:"
        ToolStripLabel2.Text = "Horizontal start:"
        ToolStripLabel4.Text = "Length:"
        ToolStripLabel3.Text = "Vertical Lo:"
        ToolStripLabel5.Text = "Hi:"
        ' These two buttons have their Text set rather than ToolTipText, unlike the buttons above.
        ViewToSelectedToolStripButton.Text = "View"
        SelectToolStripButton.Text = "Select"
        ToolStripLabel7.Text = "Cursor Addr.:"

        ' Setting a form's Text changes its title-bar caption; the lines that follow reach into
        ' each dialog's own controls through the dialog's name.
        dlgGridlines.Text = "Gridlines"
        dlgGridlines.GroupBox1.Text = "X Axis"
        dlgGridlines.chkGridXAuto.Text = "Auto setting"
        dlgGridlines.chkPrimaryX.Text = "Primary Spacing"
        dlgGridlines.chkSecondaryX.Text = "Secondary Spacing"
        dlgGridlines.GroupBox2.Text = "Y Axis"
        dlgGridlines.chkGridYAuto.Text = "Auto setting"
        dlgGridlines.chkPrimaryY.Text = "Primary Spacing"
        dlgGridlines.chkSecondaryY.Text = "Secondary Spacing"
        dlgGridlines.GroupBox3.Text = "Color"
        dlgGridlines.Label3.Text = "Primary gridline"
        dlgGridlines.Label6.Text = "Secondary gridline"
        dlgGridlines.Label8.Text = "Background"
        dlgGridlines.OK_Button.Text = "OK"
        dlgGridlines.Cancel_Button.Text = "Cancel"
        dlgGridlines.btnDefault.Text = "Default"

        dlgMath.Text = "Waveform Math"
        dlgMath.Label2.Text = "Operate:"
        dlgMath.chkMathSize.Text = "Math Size"
        dlgMath.chkFitAmp.Text = "Fit Amp"
        dlgMath.btnFromMem.Text = "Memory"
        dlgMath.btnFromStd.Text = "Standard"
        dlgMath.OK_Button.Text = "OK"
        dlgMath.Cancel_Button.Text = "Cancel"


        dlgOption.Text = "Options"
        ' The group caption for the AFG connection settings; the three labels beneath it name the
        ' port, address and descriptor fields.
        dlgOption.grpAFGInterface.Text = "A.F.G Interface"
        dlgOption.Label1.Text = "COM/USB Port No:"
        dlgOption.Label2.Text = "GPIB Address::"
        dlgOption.Label3.Text = "USB Descript:"
        dlgOption.OK_Button.Text = "OK"
        dlgOption.Cancel_Button.Text = "Cancel"

        ' This dialog is given a title, two field labels and an OK caption only; no cancel button
        ' is captioned here.
        dlgSampleRate.Text = "Initial parameter"
        dlgSampleRate.Label1.Text = "Sample rate:"
        dlgSampleRate.Label2.Text = "Horizontal length:"
        dlgSampleRate.OK_Button.Text = "OK"
        ' The OK button on this dialog is named OK_Button1, not OK_Button like the others, so it
        ' has to be referenced by that name.
        dlgSelectAFG.Text = "Select AFG"
        dlgSelectAFG.Label1.Text = "Select:"
        dlgSelectAFG.OK_Button1.Text = "OK"

        dlgSetDUTSampleRate.Text = "Machine Sample Rate"
        dlgSetDUTSampleRate.Label1.Text = "Sample Rate:"
        dlgSetDUTSampleRate.OK_Button.Text = "OK"
        dlgSetDUTSampleRate.Cancel_Button.Text = "Cancel"

        ' Both Label6 and lblBaudRate receive "Baud Rate:", so the same caption appears on two
        ' separate controls of this dialog.
        dlgWaveformSetting.lblWaveform.Text = "Waveform : "
        dlgWaveformSetting.GroupBox1.Text = "Parameter"
        dlgWaveformSetting.grpDigitalSignal.Text = " Digital Signal Parameter"
        dlgWaveformSetting.Label1.Text = "Point : "
        dlgWaveformSetting.Label5.Text = "Bit Point:"
        dlgWaveformSetting.lblPeriod.Text = "Period(us) :"
        dlgWaveformSetting.Label4.Text = "Bit Period(us):"
        dlgWaveformSetting.lblFreq.Text = "Freq(Hz) :"
        dlgWaveformSetting.Label6.Text = "Baud Rate:"
        dlgWaveformSetting.lblLevel.Text = "Level(Hi) :"
        dlgWaveformSetting.lblBaudRate.Text = "Baud Rate:"
        dlgWaveformSetting.lblParity.Text = "Parity Check:"
        dlgWaveformSetting.lblOffset.Text = "Level(Lo) :"
        dlgWaveformSetting.lblStopBit.Text = "Stop Bit:"
        dlgWaveformSetting.lblCF.Text = "CF :"
        dlgWaveformSetting.lblCycle.Text = "Cycle :"
        dlgWaveformSetting.lblPhase.Text = "Phase(Deg.) :"
        dlgWaveformSetting.Label3.Text = "Bits:"
        dlgWaveformSetting.lblDuty.Text = "Duty Cycle :"
        dlgWaveformSetting.Label2.Text = "Binary Data:"
        dlgWaveformSetting.chkDistribution.Text = "Distribution Visible:"
        dlgWaveformSetting.lblPreview.Text = "Preview :"
        dlgWaveformSetting.btnOK.Text = "OK"
        dlgWaveformSetting.btnCancel.Text = "Cancel"

        ' The progress form holds two parallel groups of controls, one for importing from the AFG
        ' into a wave and one for sending from a wave to the AFG. Each group gets its own source,
        ' start, length, destination, insert-point and progress captions.
        frmSendOutProgress.Label11.Text = "From AFG:"
        frmSendOutProgress.Label14.Text = "Start Point:"
        frmSendOutProgress.Label13.Text = "Length:"
        frmSendOutProgress.Label10.Text = "To Wave:"
        frmSendOutProgress.Label12.Text = "Insert Point:"
        frmSendOutProgress.Label16.Text = "Progress:"
        ' Assigning an empty string clears whatever progress message the label held before the
        ' language switch.
        frmSendOutProgress.lblReadProgress.Text = ""
        frmSendOutProgress.btnImport.Text = "Import"
        ' In the import group the interrupt button is named Button1, while the send group below
        ' uses btnInterrupt; both get the same caption.
        frmSendOutProgress.Button1.Text = "Interrupt"
        frmSendOutProgress.btnIMCancel.Text = "Cancel"
        frmSendOutProgress.Label5.Text = "From Wave:"
        frmSendOutProgress.Label2.Text = "Start Point:"
        frmSendOutProgress.Label3.Text = "Length:"
        frmSendOutProgress.Label6.Text = "To AFG:"
        frmSendOutProgress.Label4.Text = "Insert Point:"
        frmSendOutProgress.Label1.Text = "Progress:"
        ' Clears the send-side progress message, in the same way as the import-side label above.
        frmSendOutProgress.lblProgressMsg.Text = ""
        frmSendOutProgress.btnSend.Text = "Send"
        frmSendOutProgress.btnInterrupt.Text = "Interrupt"
        frmSendOutProgress.btnCancel.Text = "Cancel"

    End Sub

    ''' <summary>
    ''' Clicking the active-form label runs no code.
    ''' </summary>
    Private Sub ActiveFormToolStripLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveFormToolStripLabel.Click

    End Sub

    ''' <summary>
    ''' Clicking the go-to-cursor text box runs no code.
    ''' </summary>
    Private Sub GotoCursorToolStripTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GotoCursorToolStripTextBox.Click

    End Sub

    ''' <summary>
    ''' Clicking the selected-X text box runs no code.
    ''' </summary>
    Private Sub SelectedXToolStripTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedXToolStripTextBox.Click

    End Sub
End Class
