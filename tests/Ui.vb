Imports System.Threading

''' <summary>
''' Runs the program's forms on one thread with a message loop, as the program does, and lets the
''' tests act on that thread and answer the dialogs it opens.
''' </summary>
Public Module Ui
    Private Pump As Control

    Private Sub Start()
        If Pump IsNot Nothing Then Exit Sub
        Dim Ready As New ManualResetEvent(False)
        Dim T As New Thread(Sub()
                                Pump = New Control()
                                Pump.CreateControl()
                                Dim H = Pump.Handle
                                Ready.Set()
                                Application.Run()
                            End Sub)
        T.SetApartmentState(ApartmentState.STA)
        T.IsBackground = True
        T.Start()
        Ready.WaitOne()
    End Sub

    ''' <summary>Runs Action on the forms' thread and waits for it.</summary>
    Public Sub Run(ByVal Action As Action)
        Run(Function() As Object
                Action()
                Return Nothing
            End Function)
    End Sub

    ''' <summary>
    ''' The program's default form instances live in the call context, so the caller's context must
    ''' not flow into the forms' thread.
    ''' </summary>
    Public Function Run(Of T)(ByVal Func As Func(Of T)) As T
        Start()
        Using ExecutionContext.SuppressFlow()
            Return CType(Pump.Invoke(Func), T)
        End Using
    End Function

    ''' <summary>Starts Action on the forms' thread without waiting: for actions that open a modal dialog.</summary>
    Public Sub Post(ByVal Action As Action)
        Start()
        Using ExecutionContext.SuppressFlow()
            Pump.BeginInvoke(Action)
        End Using
    End Sub

    ''' <summary>Waits until Condition holds on the forms' thread.</summary>
    Public Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 20)
        Dim Deadline = Date.Now.AddSeconds(Seconds)
        Do Until Run(Condition)
            If Date.Now > Deadline Then Throw New TimeoutException("Condition not met")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' True once Dialog is hidden and its modal loop has ended: under Mono that loop still runs
    ''' the next calls for a while after the dialog is hidden, before the program goes on.
    ''' </summary>
    Public Function Closed(ByVal Dialog As Form) As Boolean
        Return Not Dialog.Visible And Not Dialog.Modal
    End Function

    ''' <summary>Waits for an open dialog whose type name or caption contains Name, and returns it.</summary>
    Public Function Dialog(ByVal Name As String) As Form
        Dim Found As Form = Nothing
        WaitFor(Function()
                    For Each F As Form In Application.OpenForms
                        If F.Visible And (F.GetType.Name.Contains(Name) Or F.Text.Contains(Name)) Then Found = F : Return True
                    Next
                    Return False
                End Function)
        Return Found
    End Function

    ''' <summary>Answers the message box that is open, and returns its text.</summary>
    Public Function Reply(ByVal Answer As DialogResult) As String
        Dim Box = Dialog("MessageBox")
        Dim Text = Run(Function()
                           Box.DialogResult = Answer
                           Return CStr(Box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
                       End Function)
        WaitFor(Function() Closed(Box))
        Return Text
    End Function

    ''' <summary>
    ''' Waits until Dialog has closed or a message box is open; answers that box with OK and
    ''' returns its text, or Nothing when none opened.
    ''' </summary>
    Public Function Settle(ByVal Dialog As Func(Of Form)) As String
        WaitFor(Function() Closed(Dialog()) Or Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "MessageBoxForm"))
        If Run(Function() Closed(Dialog())) Then Return Nothing
        Return Reply(DialogResult.OK)
    End Function

    ''' <summary>Calls Control's protected method Name on Target with Argument, as the window system does.</summary>
    Public Sub Raise(ByVal Target As Control, ByVal Name As String, ByVal Argument As Object)
        GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {Argument})
    End Sub

    ''' <summary>Types FileName into the open or save dialog that is open and confirms it.</summary>
    Public Sub ChooseFile(ByVal FileName As String)
        Dim D = Dialog("DialogForm")
        Run(Sub()
                Dim Caption = D.Controls.OfType(Of Label).First(Function(l) l.Text = "File name:")
                D.Controls.OfType(Of ComboBox).OrderBy(Function(c) Math.Abs(c.Top - Caption.Top)).First().Text = FileName
                D.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Clicks the main window's tool strip button Item where it shows, as a user does: the button
    ''' must be what lies at its centre, neither covered nor outside the part of its panel on
    ''' screen. Does not wait for the click, which may open a dialog.
    ''' </summary>
    Public Sub Press(ByVal Item As Func(Of ToolStripItem))
        Run(Sub()
                Dim Button = Item()
                Dim At = New Point(Button.Bounds.Left + Button.Width \ 2, Button.Bounds.Top + Button.Height \ 2)
                Dim Found As Control = Button.Owner
                Do Until Found Is mdiMain
                    At.Offset(Found.Location)
                    Found = Found.Parent
                Loop
                Do While Found.GetChildAtPoint(At, GetChildAtPointSkip.Invisible) IsNot Nothing
                    Found = Found.GetChildAtPoint(At, GetChildAtPointSkip.Invisible)
                    At.Offset(-Found.Left, -Found.Top)
                Loop
                Assert.Same(Button.Owner, Found)
                Assert.Same(Button, Button.Owner.GetItemAt(At))
            End Sub)
        Post(Sub() Item().PerformClick())
    End Sub

    ''' <summary>Clicks 20 px into the status strip's box Name, as a user does, and types Keys over its text.</summary>
    Public Sub TypeInto(ByVal Name As String, ByVal Keys As String)
        Run(Sub()
                Dim Box = mdiMain.SelectedToolStrip.Items(Name)
                Dim Field = mdiMain.SelectedToolStrip.GetChildAtPoint(New Point(Box.Bounds.Left + 20, Box.Bounds.Top + Box.Bounds.Height \ 2))
                Assert.Same(CType(Box, ToolStripTextBox).Control, Field)
                Field.Focus()
                CType(Field, TextBox).SelectAll()
                For Each Key In Keys
                    Raise(Field, "WndProc", Message.Create(Field.Handle, &H102, New IntPtr(AscW(Key)), IntPtr.Zero))
                Next
            End Sub)
    End Sub

    ''' <summary>Presses, drags and releases the left button over W, at points of its wave.</summary>
    Public Sub Drag(ByVal W As Form1, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double)
        Run(Sub()
                Dim Canvas = W.MP
                Dim Mouse = Sub(Name As String, X As Double, Y As Double) Raise(W, Name, New MouseEventArgs(MouseButtons.Left, 1, Canvas.CXtoPix(X), Canvas.CYtoPix(Y), 0))
                Mouse("OnMouseDown", X1, Y1)
                Mouse("OnMouseMove", (X1 + X2) / 2, (Y1 + Y2) / 2)
                Mouse("OnMouseMove", X2, Y2)
                Mouse("OnMouseUp", X2, Y2)
            End Sub)
    End Sub

    ''' <summary>
    ''' Starts the program's main window as the program does, picks the model in Select AFG and
    ''' the length in Initial parameter, and returns the first waveform window.
    ''' </summary>
    Public Function StartWith(ByVal Model As String, Optional ByVal Length As Integer = 4096) As Form1
        If Run(Function() mdiMain.Visible) Then
            Post(Sub() mdiMain.SelectAFGToolStripMenuItem.PerformClick())
            Reply(DialogResult.Yes)
        Else
            Run(Sub() mdiMain.Show())
        End If
        WaitFor(Function() dlgSelectAFG.Visible)
        Run(Sub()
                dlgSelectAFG.ComboBox1.Text = Model
                dlgSelectAFG.OK_Button1.PerformClick()
            End Sub)
        WaitFor(Function() dlgSampleRate.Visible)
        Run(Sub()
                dlgSampleRate.nupdnHLength.Value = Length
                dlgSampleRate.OK_Button.PerformClick()
            End Sub)
        Return Run(Function() ActiveForm1)
    End Function
End Module
