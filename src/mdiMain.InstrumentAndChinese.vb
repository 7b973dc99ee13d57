' Handlers on the main MDI window for the cursor-position box, the instrument interface choice,
' the dialog and help commands, bulk enabling of toolbars and menus, the instrument model switch
' and the Simplified Chinese UI text. The cursor box reads a point index, looks it up in the
' active waveform's Pts array and shows that sample's value. The interface menu items all go
' through SetSelectedInterface, which keeps one check mark and the SelectedInterface field in
' step. languageOK is cleared by the Chinese handler and read by the model switch to pick the
' prompt language. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Globalization

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter in the cursor box does the same as pressing the Go button; nothing happens while no
    ''' MDI child is open.
    ''' </summary>
    Private Sub GotoCursorToolStripTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GotoCursorToolStripTextBox.KeyPress
        If (ActiveMdiChild Is Nothing) Then Exit Sub
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Both arguments are Nothing, so the Go handler must not read sender or e.
            Call GoToolStripButton_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit, so the vertical readout follows the typed index. Text that does not
    ''' parse as a number leaves the readout unchanged.
    ''' </summary>
    Private Sub GotoCursorToolStripTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GotoCursorToolStripTextBox.TextChanged
        Dim nPos As Double

        If (ActiveMdiChild Is Nothing) Then Exit Sub
        ' Only gates the lookup. The Nothing provider means the current culture is used, and the
        ' parsed value passed to the literal 0 is thrown away.
        If Double.TryParse(GotoCursorToolStripTextBox.Text, NumberStyles.Any, Nothing, 0) Then

            ' Caps the length of what was typed, not its value. For a positive number Str adds a
            ' leading sign space, so with DefaultPoints = 4096 the limit is the five characters of
            ' " 4096". Six characters such as "123456", or even "100.25", are replaced with
            ' "4096".
            If GotoCursorToolStripTextBox.Text.Length > Str(DefaultPoints).Length Then
                ' Assigning Text raises TextChanged again, so the handler runs once more on "4096"
                ' before this call goes on to parse that same new text.
                GotoCursorToolStripTextBox.Text = CStr(DefaultPoints)
            End If

            ' Math.Round rounds halves to even, so "2.5" selects point 2 and "3.5" selects point 4.
            ' Parsing follows the current culture.
            nPos = Math.Round(Double.Parse(GotoCursorToolStripTextBox.Text, NumberStyles.Any))
            ' Indexes outside 0..UBound(Pts) leave the readout as it was. A negative rounded value
            ' such as -0.4 → 0 is still accepted. Because the range has been checked first, CInt
            ' below cannot overflow.
            If ((nPos >= 0) And (nPos <= UBound(ActiveForm1.Pts))) Then
                ' Shows the sample with no decimals and grouped digits in the current culture,
                ' e.g. 12345.6 shows as "12,346" under en-US.
                CursorVerticalValueToolStripLabel.Text = FormatNumber(ActiveForm1.Pts(CInt(nPos)), 0, , , TriState.True)
            End If


        End If

    End Sub

    Private Sub GPIBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPIBToolStripMenuItem.Click
        Call SetSelectedInterface("GPIB")

    End Sub

    Private Sub RS232ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS232ToolStripMenuItem.Click
        Call SetSelectedInterface("RS232")

    End Sub

    Private Sub USBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBToolStripMenuItem.Click
        Call SetSelectedInterface("USB")

    End Sub

    ''' <summary>
    ''' Keeps the three interface menu items mutually exclusive and records the choice in
    ''' SelectedInterface. Any other string changes neither the checks nor the field.
    ''' </summary>
    Private Sub SetSelectedInterface(ByVal sInterface As String)

        ' With Option Compare Text the Case labels already match regardless of case, and UCase
        ' makes the match independent of that option.
        Select Case UCase(sInterface)

            Case "RS232"
                GPIBToolStripMenuItem.Checked = False
                RS232ToolStripMenuItem.Checked = True
                USBToolStripMenuItem.Checked = False
                SelectedInterface = "RS232"
            Case "GPIB"
                GPIBToolStripMenuItem.Checked = True
                RS232ToolStripMenuItem.Checked = False
                USBToolStripMenuItem.Checked = False
                SelectedInterface = "GPIB"
            Case "USB"
                GPIBToolStripMenuItem.Checked = False
                RS232ToolStripMenuItem.Checked = False
                USBToolStripMenuItem.Checked = True
                SelectedInterface = "USB"
        End Select


    End Sub

    Private Sub ResponseWithGDSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResponseWithGDSToolStripMenuItem.Click

        ' Uses the form's default instance. A repeated click shows and focuses the same window
        ' instead of opening another one.
        frmGDS.Show()
        frmGDS.Focus()


    End Sub

    Private Sub SelectedXLengthToolStripTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedXLengthToolStripTextBox.Click

    End Sub

    ''' <summary>
    ''' One handler serves both the toolbar button and the Options menu item. ShowDialog blocks
    ''' until the options dialog is closed.
    ''' </summary>
    Private Sub SetupToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupToolStripButton.Click, OptionsToolStripMenuItem.Click
        dlgOption.ShowDialog()
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        ' The help file is given by a bare relative name, not a path built from the application
        ' folder.
        Call Help.ShowHelp(Me, "Help.chm")

    End Sub

    ''' <summary>
    ''' Turns the main editing and file commands on or off as a group. Exit and the Windows, Help
    ''' and Language menus are outside this list, so they stay usable while the rest is disabled.
    ''' </summary>
    Public Sub GDSNoUseFunEnable(ByVal FEnable As Boolean)

        ' Both branches must name the same five toolbars and fourteen menu items. A control added
        ' to only one branch could be disabled and never re-enabled, or the other way round.
        If FEnable = True Then

            'enable all tool bar button
            ToolStrip1.Enabled = True
            WaveFormToolsToolStrip.Enabled = True
            FileToolStrip.Enabled = True
            EditToolStrip.Enabled = True
            SelectedToolStrip.Enabled = True
            'enable all menu item
            SetupToolStripMenuItem.Enabled = True
            ToolStripMenuItem1.Enabled = True
            ViewMenu.Enabled = True
            WaveformMenu.Enabled = True
            EditMenu.Enabled = True
            NewToolStripMenuItem.Enabled = True
            OpenToolStripMenuItem.Enabled = True
            SaveToolStripMenuItem.Enabled = True
            SaveAsToolStripMenuItem.Enabled = True
            ImportAFGToolStripMenuItem.Enabled = True
            SendOutToolStripMenuItem.Enabled = True
            PrintToolStripMenuItem.Enabled = True
            PrintPreviewToolStripMenuItem.Enabled = True
            PrintSetupToolStripMenuItem.Enabled = True

        Else

            'disable all tool bar button
            ToolStrip1.Enabled = False
            WaveFormToolsToolStrip.Enabled = False
            FileToolStrip.Enabled = False
            EditToolStrip.Enabled = False
            SelectedToolStrip.Enabled = False
            'disable all menu item
            SetupToolStripMenuItem.Enabled = False
            ToolStripMenuItem1.Enabled = False
            ViewMenu.Enabled = False
            WaveformMenu.Enabled = False
            EditMenu.Enabled = False
            NewToolStripMenuItem.Enabled = False
            OpenToolStripMenuItem.Enabled = False
            SaveToolStripMenuItem.Enabled = False
            SaveAsToolStripMenuItem.Enabled = False
            ImportAFGToolStripMenuItem.Enabled = False
            SendOutToolStripMenuItem.Enabled = False
            PrintToolStripMenuItem.Enabled = False
            PrintPreviewToolStripMenuItem.Enabled = False
            PrintSetupToolStripMenuItem.Enabled = False

        End If
    End Sub

    Private Sub MachineSampleRateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MachineSampleRateToolStripMenuItem.Click
        ' Modal, so the sample-rate setting is finished before control returns to the main window.
        dlgSetDUTSampleRate.ShowDialog()

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click

    End Sub

    Private Sub SelectedYToolStripTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectedYToolStripTextBox.Click

    End Sub

    Private Sub EditToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles EditToolStrip.ItemClicked

    End Sub

    Private Sub AFG2000ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Switching the instrument model starts from an empty workspace: the user confirms, every MDI
    ''' child is closed, and then the model dialog opens.
    ''' </summary>
    Private Sub SelectAFGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAFGToolStripMenuItem.Click
        Dim msg As String

        ' languageOK stays True until the Chinese menu item sets it to False, so the prompt
        ' follows the language last chosen.
        If languageOK = True Then

            msg = "Change it will be closing all FORM!"

        Else

            msg = " 切换AFG将关闭所有窗口！"

        End If

        ' Answering No leaves all windows and the child counter untouched.
        If MsgBox(msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim ChildForm As Form
            ' Each child gets a normal Close, so any closing logic a child has runs here and may
            ' keep that child open.
            For Each ChildForm In Me.MdiChildren
                ChildForm.Close()
            Next


            ' Resets the counter used for new child windows, so numbering begins again after the
            ' switch.
            m_ChildFormNumber = 0
            ' Show is modeless, so this handler returns right away and the model choice is handled
            ' by the dialog itself.
            dlgSelectAFG.Show()

        End If

    End Sub

    Private Sub FileToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FileToolStrip.ItemClicked

    End Sub

    Private Sub SetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupToolStripMenuItem.Click

    End Sub

    Private Sub ConfigIOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigIOToolStripMenuItem.Click


    End Sub


    ''' <summary>
    ''' Switches the UI to Simplified Chinese by writing text straight onto this form's menus, tool
    ''' tips and labels, and onto the default instances of several dialogs. Nothing here restores
    ''' the English text.
    ''' </summary>
    Private Sub ChineseSimplifiedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChineseSimplifiedToolStripMenuItem.Click
        ' Read by SelectAFGToolStripMenuItem_Click to choose the prompt language.
        languageOK = False

        'Change the text of the first formis into Chinese
        FileMenu.Text = "文件(&F)"
        ' The "(&N)"-style suffixes keep the same Alt access keys as the English captions.
        NewToolStripMenuItem.Text = "新建(&N)"
        OpenToolStripMenuItem.Text = "打开(&O)"
        SaveToolStripMenuItem.Text = "保存(&S)"
        SaveAsToolStripMenuItem.Text = "另存为(&A)"
        ImportAFGToolStripMenuItem.Text = "接收波形"
        SendOutToolStripMenuItem.Text = "发送波形"
        PrintToolStripMenuItem.Text = "打印(&P)"
        PrintPreviewToolStripMenuItem.Text = "打印预览(&V)"
        PrintSetupToolStripMenuItem.Text = "页面设置"
        ExitToolStripMenuItem.Text = "退出(&X)"

        EditMenu.Text = "编辑(&E)"
        UndoToolStripMenuItem.Text = "撤销(&U)"
        RedoToolStripMenuItem.Text = "重复(&R)"
        CutToolStripMenuItem.Text = "剪切(&T)"
        CopyToolStripMenuItem.Text = "复制(&C)"
        PasteToolStripMenuItem.Text = "粘贴(&P)"
        CursorToolStripMenuItem.Text = "游标"
        ClearAllToolStripMenuItem.Text = "清除"
        SelectAllToolStripMenuItem.Text = "全选(&A)"
        LineToolStripMenuItem.Text = "直线"
        PenToolStripMenuItem.Text = "手绘"

        WaveformMenu.Text = "波形(&R)"

        ViewMenu.Text = "视图"
        FileToolStripMenuItem.Text = "文件工具栏"
        EditToolStripMenuItem.Text = "编辑工具栏"
        ToolBarToolStripMenuItem.Text = "视图工具栏"
        WaveFormToolsToolStripMenuItem.Text = "波形工具栏"
        StatusBarToolStripMenuItem.Text = "状态工具栏"
        ZoomInToolStripMenuItem.Text = "放大"
        ZoomOutToolStripMenuItem.Text = "缩小"
        ViewSelectedToolStripMenuItem.Text = "视图选择"
        ViewAllToolStripMenuItem.Text = "全部视图 "
        LeftToolStripMenuItem.Text = "左移"
        RightToolStripMenuItem.Text = "右移"
        UpToolStripMenuItem.Text = "上移"
        DownToolStripMenuItem.Text = "下移"
        HandToolStripMenuItem.Text = "手移"
        GridlinesToolStripMenuItem.Text = "网格"
        PeriodOrNumberToolStripMenuItem.Text = "Period or Number"

        ToolStripMenuItem1.Text = "数学"
        AddToolStripMenuItem.Text = "加法"
        SubtractToolStripMenuItem.Text = "减法"
        MultiplyToolStripMenuItem.Text = "乘法"
        AbsoluteToolStripMenuItem.Text = "绝对值"
        InvertToolStripMenuItem.Text = "转化"
        MirrorToolStripMenuItem.Text = "镜像"
        ExpandToFitToolStripMenuItem.Text = "展开"

        SetupToolStripMenuItem.Text = "安装(&S)"
        ConfigIOToolStripMenuItem.Text = "I/O配置"
        MachineSampleRateToolStripMenuItem.Text = "仪器采样率"
        ApplicationsToolStripMenuItem.Text = "应用(&A)"
        ResponseWithGDSToolStripMenuItem.Text = "响应(GDS)"
        OptionsToolStripMenuItem.Text = "操作"
        SelectAFGToolStripMenuItem.Text = "选择型号"

        LanguageToolStripMenuItem.Text = "语言"
        EnglishToolStripMenuItem.Text = "英语"
        ChineseSimplifiedToolStripMenuItem.Text = "汉语(简体)"
        ChineseTraditionalToolStripMenuItem.Text = "Chinese(Traditional)"

        WindowsMenu.Text = "窗口(&W)"
        CascadeToolStripMenuItem.Text = "层叠(&C)"
        TileVerticalToolStripMenuItem.Text = "垂直(&V)"
        TileHorizontalToolStripMenuItem.Text = "水平(&H)"
        CloseAllToolStripMenuItem.Text = "关闭窗口(&L)"
        ArrangeIconsToolStripMenuItem.Text = "整理图标(&A)"
        HelpMenu.Text = "帮助(&H)"
        ContentsToolStripMenuItem.Text = "目录"
        IndexToolStripMenuItem.Text = "索引(&I)"
        SearchToolStripMenuItem.Text = "查找(&S)"
        AboutToolStripMenuItem.Text = "关于(&A)"

        'Change tips of the first form is into Chinese
        ZoomInToolStripButton.ToolTipText = "放大"
        ZoomOutToolStripButton.ToolTipText = "缩小"
        ViewAllToolStripButton.ToolTipText = "全部视图"
        LeftToolStripButton.ToolTipText = "左移"
        RightToolStripButton.ToolTipText = "右移"
        UpToolStripButton.ToolTipText = "上移"
        DownToolStripButton.ToolTipText = "下移"
        HandToolStripButton.ToolTipText = "手移"
        PenToolStripButton.ToolTipText = "手绘"
        LineToolStripButton.ToolTipText = "直线"
        SendToAFGToolStripButton.ToolTipText = "发送波形"
        ImportAFGToolStripButton.ToolTipText = "接收波形"
        SetupToolStripButton.ToolTipText = "安装"

        NewToolStripButton.ToolTipText = "新建"
        OpenToolStripButton.ToolTipText = "打开"
        SaveToolStripButton.ToolTipText = "保存"
        PrintToolStripButton.ToolTipText = "打印"
        CutToolStripButton.ToolTipText = "剪切"
        CopyToolStripButton.ToolTipText = "复制"
        PasteToolStripButton.ToolTipText = "粘贴"
        UndoToolStripButton.ToolTipText = "撤销"
        RedoToolStripButton.ToolTipText = "重复"
        CursorToolStripButton.ToolTipText = "游标"
        ClearToolStripButton.ToolTipText = "清除"

        'Change text of select tool stirp labels is into Chinese
        ToolStripLabel6.Text = "当前窗口:"
        ToolStripLabel2.Text = "水平起始点:"
        ToolStripLabel4.Text = "点数:"
        ToolStripLabel3.Text = "垂直 低:"
        ToolStripLabel5.Text = "高:"
        ViewToSelectedToolStripButton.Text = "视窗"
        SelectToolStripButton.Text = "全选:"
        ToolStripLabel7.Text = "游标坐标:"

        'Change the title ,groupbox'text,checkbox' text of dlgGridlines form into Chinese
        dlgGridlines.Text = "网格"
        ' Reaching controls through a dialog's default instance creates that instance if it does
        ' not yet exist. The captions therefore hold only for as long as that instance lives.
        dlgGridlines.GroupBox1.Text = "X轴"
        dlgGridlines.chkGridXAuto.Text = "自动设置"
        dlgGridlines.chkPrimaryX.Text = "主要间距"
        dlgGridlines.chkSecondaryX.Text = "次要间距"
        dlgGridlines.GroupBox2.Text = "Y轴"
        dlgGridlines.chkGridYAuto.Text = "自动设置"
        dlgGridlines.chkPrimaryY.Text = "主要间距"
        dlgGridlines.chkSecondaryY.Text = "次要间距"
        dlgGridlines.GroupBox3.Text = "颜色"
        dlgGridlines.Label3.Text = "主要网格"
        dlgGridlines.Label6.Text = "次要网格"
        dlgGridlines.Label8.Text = "背景"
        dlgGridlines.OK_Button.Text = "是"
        dlgGridlines.Cancel_Button.Text = "取消"
        dlgGridlines.btnDefault.Text = "默认"

        'Change the title ,groupbox'text,checkbox' text of dlgMath form into Chinese
        dlgMath.Text = "波形函数"
        dlgMath.Label2.Text = "操作"
        dlgMath.chkMathSize.Text = "函数大小"
        dlgMath.chkFitAmp.Text = "放大器"
        dlgMath.btnFromMem.Text = "存储"
        dlgMath.btnFromStd.Text = "标准"
        dlgMath.OK_Button.Text = "是"
        dlgMath.Cancel_Button.Text = "取消"

        'Change the title ,groupbox'text,checkbox' text of dlgOption form into Chinese
        dlgOption.Text = "选项"
        dlgOption.grpAFGInterface.Text = "A.F.G 接口"
        dlgOption.Label1.Text = "COM/USB 接口序号:"
        dlgOption.Label2.Text = "GPIB 地址:"
        dlgOption.Label3.Text = "USB 选项:"
        dlgOption.OK_Button.Text = "是"
        dlgOption.Cancel_Button.Text = "取消"

        'Change the title ,groupbox'text,checkbox' text of dlgSampleRate form into Chinese
        dlgSampleRate.Text = "起始参数"
        dlgSampleRate.Label1.Text = "采样率:"
        dlgSampleRate.Label2.Text = "水平长度:"
        dlgSampleRate.OK_Button.Text = "是"

        'Change the title ,groupbox'text,checkbox' text of dlgSelectAFG form into Chinese
        dlgSelectAFG.Text = "选择AFG"
        dlgSelectAFG.Label1.Text = "选择型号："
        dlgSelectAFG.OK_Button1.Text = "是"

        'Change the title ,groupbox'text,checkbox' text of dlgSetDUTSampleRate form into Chinese
        dlgSetDUTSampleRate.Text = "仪器采样率"
        dlgSetDUTSampleRate.Label1.Text = "采样率："
        dlgSetDUTSampleRate.OK_Button.Text = "是"
        dlgSetDUTSampleRate.Cancel_Button.Text = "取消"

        'Change the title ,groupbox'text,checkbox' text of dlgWaveformSetting form into Chinese
        dlgWaveformSetting.lblWaveform.Text = "波形："
        dlgWaveformSetting.GroupBox1.Text = "参数"
        dlgWaveformSetting.grpDigitalSignal.Text = " 数字信号参数"
        dlgWaveformSetting.Label1.Text = "点数："
        dlgWaveformSetting.Label5.Text = "点参数："
        dlgWaveformSetting.lblPeriod.Text = "周期(us)："
        dlgWaveformSetting.Label4.Text = "数元周期(us)："
        dlgWaveformSetting.lblFreq.Text = "频率(Hz)："
        dlgWaveformSetting.Label6.Text = "波特率："
        dlgWaveformSetting.lblLevel.Text = "高度(高)："
        dlgWaveformSetting.lblBaudRate.Text = "波特率："
        dlgWaveformSetting.lblParity.Text = "奇偶校验："
        dlgWaveformSetting.lblOffset.Text = "高度(低)："
        dlgWaveformSetting.lblStopBit.Text = "停止位："
        dlgWaveformSetting.lblCF.Text = "中心频率："
        dlgWaveformSetting.lblCycle.Text = "个数："
        dlgWaveformSetting.lblPhase.Text = "相位(Deg)："
        dlgWaveformSetting.Label3.Text = "位数："
        dlgWaveformSetting.lblDuty.Text = "占空比："
        dlgWaveformSetting.Label2.Text = "二进制数据："
        dlgWaveformSetting.chkDistribution.Text = "分布"
        dlgWaveformSetting.lblPreview.Text = "预览："
        dlgWaveformSetting.btnOK.Text = "是"
        dlgWaveformSetting.btnCancel.Text = "取消"

        'Change the title ,groupbox'text,checkbox' text of frmSendOutProgress form into Chinese
        frmSendOutProgress.Label11.Text = "AFG："
        ' frmSendOutProgress has two sets of controls, one around btnImport and one around
        ' btnSend. Each set gets its own captions, and its progress label text is cleared.
        frmSendOutProgress.Label14.Text = "起始点："
        frmSendOutProgress.Label13.Text = "长度："
        frmSendOutProgress.Label10.Text = "界面："
        frmSendOutProgress.Label12.Text = "插入点："
        frmSendOutProgress.Label16.Text = "进度："
        frmSendOutProgress.lblReadProgress.Text = ""
        frmSendOutProgress.btnImport.Text = "读取"
        frmSendOutProgress.Button1.Text = "中断"
        frmSendOutProgress.btnIMCancel.Text = "取消"

        ' The send side repeats several captions already given to the import side, because the two
        ' sides use separate label controls.
        frmSendOutProgress.Label5.Text = "界面："
        frmSendOutProgress.Label2.Text = "插入点："
        frmSendOutProgress.Label3.Text = "长度："
        frmSendOutProgress.Label6.Text = "AFG："
        frmSendOutProgress.Label4.Text = "存储地址："
        frmSendOutProgress.Label1.Text = "进度："
        frmSendOutProgress.lblProgressMsg.Text = ""
        frmSendOutProgress.btnSend.Text = "发送"
        frmSendOutProgress.btnInterrupt.Text = "中断"
        frmSendOutProgress.btnCancel.Text = "取消"

    End Sub


    Private Sub ViewSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewSelectedToolStripMenuItem.Click

    End Sub

End Class
