Public Class dlgGridlines
    'This dilog provide gridline and background settings

    'Pops up over the main window.
    'There is shared module var with main window for configuration.

    '-------------------------------------------------------------------
    'MainWindow and this dlg use the same var for the display condition
    '-------------------------------------------------------------------
    Dim loaded As Boolean       'form is loaded 

    'MainWindow display attribute
    Dim oXGridlineAuto As Boolean
    ''' <summary>
    ''' Snapshot of the shared vars, written back by RestoreGridline.
    ''' </summary>
    Dim oYGridlineAuto As Boolean

    Dim oXGridlineVisible As Boolean
    Dim oXSubGridlineVisible As Boolean
    Dim oYGridlineVisible As Boolean
    Dim oYSubGridlineVisible As Boolean
    Dim oXGridlineSpacing As Double
    Dim oXSubGridlineSpacing As Double
    Dim oYGridlineSpacing As Double
    Dim oYSubGridlineSpacing As Double

    Dim oGridBackgroundColor As Color
    Dim oGridPrimaryColor As Color
    Dim oGridSecondaryColor As Color

    ''' <summary>
    ''' Reads the controls, not the shared vars.
    ''' </summary>
    Private Sub SaveToMySetting()
        'Save settings to the MySetting
        'This setting will save any update of setting including Cancel and Default button
        My.Settings.XGridlineAuto = chkGridXAuto.Checked
        ' Val reads leading digits and gives 0 for empty or non-numeric text. For example,
        ' "250abc" gives 250, and "abc" gives a spacing of 0.
        My.Settings.XGridlineSpacing = Val(txtPrimaryX.Text)
        My.Settings.XSubGridlineSpacing = Val(txtSecondaryX.Text)

        My.Settings.XGridlineVisible = chkPrimaryX.Checked
        My.Settings.XSubGridlineVisible = chkSecondaryX.Checked

        My.Settings.YGridlineAuto = chkGridYAuto.Checked
        My.Settings.YGridlineSpacing = Val(txtPrimaryY.Text)
        My.Settings.YSubGridlineSpacing = Val(txtSecondaryY.Text)

        My.Settings.YGridlineVisible = chkPrimaryY.Checked
        My.Settings.YSubGridlineVisible = chkSecondaryY.Checked

        My.Settings.PrimaryColor = lblPrimaryColor.BackColor
        My.Settings.SecondaryColor = lblSecondaryColor.BackColor
        My.Settings.BackgroundColor = lblBackgroundColor.BackColor
    End Sub

    ''' <summary>
    ''' The o* snapshot is retaken here on every call. This only holds because every preview
    ''' restores the shared vars afterwards, so the snapshot always holds the values from before the
    ''' dialog. A SaveGridLine without a later restore would lose them.
    ''' </summary>
    Private Sub SaveGridLine()
        'Save the original shared var setting
        oXGridlineAuto = XGridlineAuto
        oXGridlineVisible = XGridlineVisible
        oXSubGridlineVisible = XSubGridlineVisible
        oXGridlineSpacing = XGridlineSpacing
        oXSubGridlineSpacing = XSubGridlineSpacing
        oYGridlineAuto = YGridlineAuto
        oYGridlineVisible = YGridlineVisible
        oYSubGridlineVisible = YSubGridlineVisible
        oYGridlineSpacing = YGridlineSpacing
        oYSubGridlineSpacing = YSubGridlineSpacing
        oGridBackgroundColor = GridBackgroundColor
        oGridPrimaryColor = GridPrimaryColor
        oGridSecondaryColor = GridSecondaryColor

        'Change the shared var setting
        XGridlineAuto = chkGridXAuto.Checked
        XGridlineSpacing = Val(txtPrimaryX.Text)
        XSubGridlineSpacing = Val(txtSecondaryX.Text)

        XGridlineVisible = chkPrimaryX.Checked
        XSubGridlineVisible = chkSecondaryX.Checked

        YGridlineAuto = chkGridYAuto.Checked
        YGridlineSpacing = Val(txtPrimaryY.Text)
        YSubGridlineSpacing = Val(txtSecondaryY.Text)

        YGridlineVisible = chkPrimaryY.Checked
        YSubGridlineVisible = chkSecondaryY.Checked

        GridBackgroundColor = lblBackgroundColor.BackColor
        GridPrimaryColor = lblPrimaryColor.BackColor
        GridSecondaryColor = lblSecondaryColor.BackColor
    End Sub

    Private Sub RestoreGridline()
        'Restore the shared var setting
        XGridlineAuto = oXGridlineAuto
        XGridlineVisible = oXGridlineVisible
        XSubGridlineVisible = oXSubGridlineVisible
        XGridlineSpacing = oXGridlineSpacing
        XSubGridlineSpacing = oXSubGridlineSpacing
        YGridlineAuto = oYGridlineAuto
        YGridlineVisible = oYGridlineVisible
        YSubGridlineVisible = oYSubGridlineVisible
        YGridlineSpacing = oYGridlineSpacing
        YSubGridlineSpacing = oYSubGridlineSpacing
        GridBackgroundColor = oGridBackgroundColor
        GridPrimaryColor = oGridPrimaryColor
        GridSecondaryColor = oGridSecondaryColor
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Click on OK button, then copy the setting to the MainWindow
        SaveGridLine()
        ' SaveGridLine runs without a restore here, so the shared vars keep the dialog values for
        ' the main window.
        SaveToMySetting() 'Store the setting when user click the Ok
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'Click cancel, discard the setting and restore to the MainWindow setting
        RestoreGridline()
        ' Stores the current control values, not the restored shared vars.
        SaveToMySetting() 'Store the setting when user click the cancel
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgGridlines_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load the setting to display var in this dlg
        chkGridXAuto.Checked = XGridlineAuto
        chkPrimaryX.Checked = XGridlineVisible
        chkSecondaryX.Checked = XSubGridlineVisible
        ' Double to text by implicit conversion. This raises TextChanged, but loaded is still
        ' False here.
        txtPrimaryX.Text = XGridlineSpacing
        txtSecondaryX.Text = XSubGridlineSpacing

        chkGridYAuto.Checked = YGridlineAuto
        chkPrimaryY.Checked = YGridlineVisible
        chkSecondaryY.Checked = YSubGridlineVisible
        txtPrimaryY.Text = YGridlineSpacing
        txtSecondaryY.Text = YSubGridlineSpacing

        lblPrimaryColor.BackColor = GridPrimaryColor
        lblSecondaryColor.BackColor = GridSecondaryColor
        lblBackgroundColor.BackColor = GridBackgroundColor

        'MainWindow call this subprogram as initial to configur the Axses if the setting
        'is changed. So assign the original shared Var to the copy.

        'Save the original shared var setting
        oXGridlineAuto = XGridlineAuto
        oXGridlineVisible = XGridlineVisible
        oXSubGridlineVisible = XSubGridlineVisible
        oXGridlineSpacing = XGridlineSpacing
        oXSubGridlineSpacing = XSubGridlineSpacing
        oYGridlineAuto = YGridlineAuto
        oYGridlineVisible = YGridlineVisible
        oYSubGridlineVisible = YSubGridlineVisible
        oYGridlineSpacing = YGridlineSpacing
        oYSubGridlineSpacing = YSubGridlineSpacing
        oGridBackgroundColor = GridBackgroundColor
        oGridPrimaryColor = GridPrimaryColor
        oGridSecondaryColor = GridSecondaryColor

        ' Set last, so the CheckedChanged and TextChanged events raised by filling the controls
        ' above draw no preview before the snapshot exists.
        loaded = True
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        'Default button is clicked, All setting will restore to the default setting (Rest)

        'Perform to reset all setting back to the default
        My.Settings.Reset()

        'Copy the setting to the display var
        lblBackgroundColor.BackColor = My.Settings.BackgroundColor
        lblSecondaryColor.BackColor = My.Settings.SecondaryColor
        lblPrimaryColor.BackColor = My.Settings.PrimaryColor

        'X-Asses
        chkGridXAuto.Checked = My.Settings.XGridlineAuto
        chkPrimaryX.Checked = My.Settings.XGridlineVisible
        chkSecondaryX.Checked = My.Settings.XSubGridlineVisible
        ' When loaded, each of these assignments may raise a change event and redraw the preview.
        ' The closing DrawPreView covers the case where no control changed.
        txtPrimaryX.Text = My.Settings.XGridlineSpacing
        txtSecondaryX.Text = My.Settings.XSubGridlineSpacing

        'Y-Asses
        chkGridYAuto.Checked = My.Settings.YGridlineAuto
        chkPrimaryY.Checked = My.Settings.YGridlineVisible
        chkSecondaryY.Checked = My.Settings.YSubGridlineVisible
        txtPrimaryY.Text = My.Settings.YGridlineSpacing
        txtSecondaryY.Text = My.Settings.YSubGridlineSpacing

        If loaded Then
            DrawPreView()
        End If

    End Sub

    ''' <summary>
    ''' Each preview writes the dialog values into the shared vars, draws the main graph into its
    ''' buffer, then puts the old values back, so the main window keeps its own settings until OK.
    ''' RestoreGridline must stay after the drawing; moved earlier, the preview shows the old
    ''' settings.
    ''' </summary>
    Private Sub DrawPreView()
        'DrawPreView
        SaveGridLine()
        ActiveForm1.DrawGraphic() 'Draw the display on the buffer for the preV

        'if the selection is available, then draw a selection
        If ActiveForm1.SelectEndX - ActiveForm1.SelectStartX > 0 Then
            ActiveForm1.DrawSelection(ActiveForm1.MP.MyGraphic, ActiveForm1.MP.CXtoPix(ActiveForm1.SelectStartX), _
            ActiveForm1.MP.CYtoPix(ActiveForm1.SelectStartY), _
            ActiveForm1.MP.CXtoPix(ActiveForm1.SelectEndX), _
            ActiveForm1.MP.CYtoPix(ActiveForm1.SelectEndY))
        End If

        'Copy the preview to the pic in this dlg
        Dim gf As Graphics = picPreview.CreateGraphics
        'Copy just backup buffer to the viewer
        gf.DrawImage(ActiveForm1.MP.Mybmp, 0, 0, picPreview.Width, picPreview.Height)
        gf.Dispose()

        RestoreGridline()

    End Sub

    Private Sub chkGridXAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGridXAuto.CheckedChanged, chkGridYAuto.CheckedChanged, _
        chkPrimaryY.CheckedChanged, chkPrimaryX.CheckedChanged, chkSecondaryY.CheckedChanged, chkSecondaryX.CheckedChanged
        If loaded Then
            DrawPreView()
        End If

    End Sub

    Private Sub dlgGridlines_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub picPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPreview.Paint
        'Draw the pic from the arbform

        'Draw the main window graphic into the backup buffer of the arbform
        'then copy the buffer to the preV (this dlg)
        SaveGridLine()
        ActiveForm1.DrawGraphic() 'Draw the display on the buffer for the preV

        'if the selection is available, then draw a selection
        If ActiveForm1.SelectEndX - ActiveForm1.SelectStartX > 0 Then
            ActiveForm1.DrawSelection(ActiveForm1.MP.MyGraphic, ActiveForm1.MP.CXtoPix(ActiveForm1.SelectStartX), _
            ActiveForm1.MP.CYtoPix(ActiveForm1.SelectStartY), _
            ActiveForm1.MP.CXtoPix(ActiveForm1.SelectEndX), _
            ActiveForm1.MP.CYtoPix(ActiveForm1.SelectEndY))
        End If
        'Copy the preview to the pic in this dlg
        RestoreGridline()

        e.Graphics.DrawImage(ActiveForm1.MP.Mybmp, 0, 0, picPreview.Width, picPreview.Height)

    End Sub

    Private Sub txtPrimaryX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrimaryX.TextChanged, txtSecondaryX.TextChanged, _
    txtPrimaryY.TextChanged, txtSecondaryY.TextChanged
        'Spacing is changed
        If loaded Then
            DrawPreView()
        End If
    End Sub

    Private Sub lblPrimaryColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrimaryColor.Click, lblSecondaryColor.Click, _
    lblBackgroundColor.Click
        'Prompt the color dialog to user to select the color

        'sender is the lbl (color indicator)

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' This handler is wired only to the three colour labels, so the cast holds. Cancelling
            ' the colour dialog leaves the colour as it was.
            CType(sender, Label).BackColor = ColorDialog1.Color
            If loaded Then
                DrawPreView()
            End If
        End If
    End Sub

    Private Sub picPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPreview.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

End Class
