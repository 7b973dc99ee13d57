' Lets the user choose the signal generator's serial port or GPIB address, stores the choice in
' module-level variables and My.Settings, and tries a connection. The Shown handler fills both
' combo boxes from the saved settings and the port list before the user can press OK. The OK
' handler then connects over GPIB or serial, depending on the main window's GPIB menu check.
Option Compare Text

Public Class dlgOption

   Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
      Try
         ' Disabling the button blocks a second connection attempt while this one runs; both exit
         ' paths enable it again.
         Me.OK_Button.Enabled = False
         AFGCOMPortName = cboComPort.Text
         AFGGPIBDescript = cboGPIBDescript.Text
         ' Settings are stored before connecting, so a choice that fails to connect is still kept.
         My.Settings.AFGComPort = AFGCOMPortName
         My.Settings.AFGGPIBName = AFGGPIBDescript

         ' Declared without a type, so it is Object and PrimaryAddress, PortName and Connect are
         ' bound at run time.
         Dim MyAFGControl
         If mdiMain.GPIBToolStripMenuItem.Checked Then
            MyAFGControl = New AFGGPIB
            MyAFGControl.primaryaddress = AFGGPIBDescript
            If MyAFGControl.Connect Then
               Me.Close()
            Else
               MsgBox("Connected Error!")
            End If
         Else
            MyAFGControl = New AFGCOM
            MyAFGControl.PortName = AFGCOMPortName
            If MyAFGControl.Connect Then
               Me.Close()
            Else
               MsgBox("Connected Error!")
            End If
         End If
         ' Set after the connection attempt, so the caller sees OK even when Connect fails; Mono
         ' ends at once a message box opened after a modal dialog's result is set.
         Me.DialogResult = Windows.Forms.DialogResult.OK
         Me.Close()
         Me.OK_Button.Enabled = True
      Catch ex As Exception
         ' A port or address that cannot be used is reported, and the dialog stays open.
         MsgBox(ex.Message)
         Me.OK_Button.Enabled = True
      End Try
   End Sub

   Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Me.Close()
   End Sub

   Private Sub dlgOption_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      Dim I As Integer

      cboGPIBDescript.Items.Clear()
      ' GPIB primary addresses 1 to 31 are added in order, so index 0 holds address 1.
      For I = 1 To 31
         cboGPIBDescript.Items.Add(I)
      Next
      cboGPIBDescript.Text = My.Settings.AFGGPIBName

      cboComPort.Items.Clear()
      ListComPorts(MyComPortList)
      If MyCOMPortCount > 0 Then
         For I = 0 To UBound(MyComPortList)
            cboComPort.Items.Add(MyComPortList(I))
         Next
      End If
      cboComPort.Text = My.Settings.AFGComPort
      ' If the saved port is not listed, the last port is chosen, for example index 2 of three
      ' ports, and AFGCOMPortName is updated even if OK is never pressed.
      If cboComPort.SelectedIndex = -1 And MyComPortList IsNot Nothing Then
         cboComPort.SelectedIndex = cboComPort.Items.Count - 1
         AFGCOMPortName = cboComPort.Text
      End If

      ' The first address only when the saved one is not in the list.
      If cboGPIBDescript.SelectedIndex = -1 Then cboGPIBDescript.SelectedIndex = 0
   End Sub

   ''' <summary>
   ''' The remaining handlers are empty and change nothing.
   ''' </summary>
   Private Sub dlgOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
   End Sub

   Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

   End Sub

   Private Sub grpAFGInterface_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpAFGInterface.Enter

   End Sub

   Private Sub cboGPIBDescript_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGPIBDescript.SelectedIndexChanged

   End Sub

   Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

   End Sub

   Private Sub cboComPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboComPort.SelectedIndexChanged

   End Sub
End Class
