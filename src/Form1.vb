' Holds one editable waveform as an array of sample values and lets the user draw it with line and
' pen tools, select, cut, copy, paste, zoom, pan and undo. Mouse handlers map pixel positions to
' wave coordinates through the MyCanvas object MP and clamp them to the visible edit window
' (EditLeft, EditTop, EditWidth, EditHeight). They then write samples into Pts through
' FillPointToWaveArray, keeping InsertPosition and EndPosition in step. Most edits then call
' SaveToUndo, which copies Pts and the window into a ring of UndoRecord slots, and RedrawForm,
' which rebuilds the bitmap with DrawGraphic, overlays the selection and refreshes the main
' window's toolbar. Pts must hold DefaultPoints + 1 samples, the size New gives it, because the
' clear, undo and redo loops run to DefaultPoints.
Option Compare Text
Imports System.Drawing
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Counts of steps that UndoWave and RedoWave may still take; each is capped at
    ''' AcceptUndoTimes, SaveToUndo clears RedoItems, and RedrawForm and Form1_Activated enable the
    ''' toolbar buttons from them (a nonzero count converts to True).
    ''' </summary>
    Public RedoItems As Integer = 0, UndoItems As Integer = 0
    ''' <summary>
    ''' Ring slot written by the latest SaveToUndo; UndoWave stops once the slot before the one it
    ''' restores is this one, so a wrapped ring is not read past its newest record.
    ''' </summary>
    Public LastSaveIndex As Integer = 0

    ''Zoom Support 
    Private arrXDiv As Double() = {100000, 50000, 20000, 10000, 5000, 2000, 1000, 500, 200, 100, 50, 20, 10}
    Private arrYDiv As Double() = {0.25, 0.2, 0.1, 0.05, 0.02, 0.01, 0.005, 0.002}

    'Support Undo
    Public Const AcceptUndoTimes = 11
    ''' <summary>
    ''' Moves up by one on each SaveToUndo and RedoWave and down by one on each UndoWave; SaveToUndo
    ''' writes slot OperTimes Mod AcceptUndoTimes before incrementing, so the current state sits in
    ''' slot (OperTimes - 1) Mod AcceptUndoTimes.
    ''' </summary>
    Public OperTimes As Long = 0

    ''Mouse Draw and Select subo 
    Private MouseDownX As Double, MouseDownY As Double
    ''' <summary>
    ''' Release point in wave coordinates; MouseUp clamps x to at least 0 and y to ±32767 before the
    ''' tools use it.
    ''' </summary>
    Private MouseUpX As Double, MouseUpY As Double
    ''' <summary>
    ''' Selection in wave coordinates, x as a sample index and y as a value; MouseUp orders it so
    ''' Start is not greater than End and clamps it to the edit window, and a zero width counts as
    ''' no selection in RedrawForm.
    ''' </summary>
    Public SelectStartX As Double, SelectStartY As Double, SelectEndX As Double, SelectEndY As Double
    ''' <summary>
    ''' Previous pen position in wave coordinates; each MouseMove joins it to the new position with
    ''' a straight run of samples and then replaces it.
    ''' </summary>
    Private MouseLastX As Double, MouseLastY As Double

    ''Double Buffer
    Private bmpEditor As Bitmap
    ''' <summary>
    ''' Off-screen canvas holding the drawn bitmap and the frame used to map wave coordinates to
    ''' pixels; DrawGraphic replaces it on every redraw, and Form1_Paint and RedrawForm copy its
    ''' bitmap to the form.
    ''' </summary>
    Public MP As MyCanvas

    'Draw Wave Related 
    Public Pts As Double() ''edit point storage
    ''' <summary>
    ''' Pen tool buffer; MouseDown assigns Pts to it, and since arrays are reference types both
    ''' names then refer to one array, so pen strokes written here change the wave at once.
    ''' </summary>
    Public PenPts As Double()
    ''' <summary>
    ''' Ring of saved states indexed by OperTimes Mod AcceptUndoTimes; New fills each slot with a
    ''' record whose WavePoints is read and written for indexes 0 to DefaultPoints.
    ''' </summary>
    Public UndoArray(AcceptUndoTimes) As UndoRecord    ''undo array

    'Place where the user is editing
    Public EditWidth As Double, EditHeight As Double, EditTop As Double, EditLeft As Double
    ''' <summary>
    ''' Grid division sizes, a tenth of the width and an eighth of the height of the edit window,
    ''' whose y range runs down from EditTop to EditTop - EditHeight and whose x range runs from
    ''' EditLeft to EditLeft + EditWidth.
    ''' </summary>
    Public EditXDiv As Double, EditYDiv As Double
    Public ZoomR As Integer  ' the zoom ratio
    Public SampleRate As Double = 200000000
    ''' <summary>
    ''' Index where the next sample is written and where the cursor marker is drawn; the array fill
    ''' routines leave it one past the last sample they wrote.
    ''' </summary>
    Public InsertPosition As Integer = 0
    ''' <summary>
    ''' Last index that holds wave data; drawing, copy, cut and the Clear buttons use it to tell
    ''' written samples from the rest of Pts.
    ''' </summary>
    Public EndPosition As Integer = 0
    Public DrawSubGrid As Boolean = True
    Public g As Graphics
    Public ShowSampleRate As Boolean = True
    Public ShowSelectAFG As Boolean = True
    Public Bipolar_AMI_Last1Level As Double = -DefaultVpp
    Public Pseudoternary_Last0Level As Double = -DefaultVpp

#Region "Form Basic Operation"
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    End Sub

    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Rebuilds the canvas at the current client size before drawing, then syncs the shared
        ' toolbar to this window's clipboard, undo and redo state and records this window as
        ' ActiveForm1.
        MP = New MyCanvas(Me.ClientSize.Width, Me.ClientSize.Height, Me.BackColor)
        DrawGraphic()

        If CopyPts Is Nothing Then
            mdiMain.PasteToolStripButton.Enabled = False
        End If
        mdiMain.ActiveFormToolStripLabel.Text = mdiMain.ActiveMdiChild.Text

        mdiMain.RedoToolStripButton.Enabled = Me.RedoItems
        mdiMain.UndoToolStripButton.Enabled = Me.UndoItems

        ActiveForm1 = Me

    End Sub

    ''' <summary>
    ''' Mono raises no Deactivate for a window left while the focus is in the main window (its
    ''' status strip), and then no Activated when that window is brought forward again; it still
    ''' gets the focus, so the activation is done here. A window being added gets the focus before
    ''' it is shown and loaded, so only the window on top is activated.
    ''' </summary>
    Private Sub Form1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If ActiveForm1 IsNot Me And mdiMain.ActiveMdiChild Is Me Then Form1_Activated(sender, e)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Sets the full view over all samples and ±DefaultVpp, zeros the wave and saves it as the
        ' first undo record; the counters are reset afterward so undo can return to that base
        ' record but not step past it.
        Me.WindowState = FormWindowState.Maximized

        EditHeight = 2 * (DefaultVpp)
        EditWidth = DefaultPoints
        EditTop = DefaultVpp
        EditLeft = 0


        Me.Width = DefaultFormSize.Width
        Me.Height = DefaultFormSize.Height

        For i As Integer = 0 To DefaultPoints
            Pts(i) = 0
        Next
        ActiveForm1 = Me

        If ShowSampleRate Then
            ' The dialog is shown and then given the main window as owner, so it stays above that
            ' window.
            dlgSampleRate.Show()
            dlgSampleRate.Owner = mdiMain
        End If
        SaveToUndo()
        Me.RedoItems = 0
        Me.UndoItems = 0
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' DrawGraphic sizes the canvas and the label font from the form, so every resize needs a
        ' full redraw.
        RedrawForm()
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Only copies the bitmap DrawGraphic last built; no drawing happens here.
        e.Graphics.DrawImage(MP.Mybmp, 0, 0)
    End Sub

    ''' <summary>
    ''' Rebuilds MP from scratch in a fixed order: grid background, dotted sub-grid, solid main grid
    ''' and border, the wave as a step line, masking strips around the grid, the insert marker and
    ''' the axis labels. It only draws into MP; callers copy MP.Mybmp to the screen.
    ''' </summary>
    Public Sub DrawGraphic()

        Dim LinePen As Pen = New Pen(Color.Black)
        Dim LinePoints() As Point
        Dim FontPenSize As Integer = 11
        Dim PointsPen() As Point
        Dim i As Integer
        Dim DivIndex As Double
        Dim XDivs As Double, YDivs As Double
        Dim LineXDiv As Double, LineYDiv As Double

        Dim ScreenH As Double, ScreenW As Double
        Dim tmpx As Double, tmpy As Double
        Dim StrTmp As String
        Dim TextFont As Font
        Dim TextSize As Size
        Dim Y_Position As Double
        '-----------------------------------

        ScreenH = Me.Height / DefaultFormSize.Height
        ScreenW = Me.Width / DefaultFormSize.Width
        ' The label font scales with the smaller of the form's width and height ratios to the
        ' default size, with a floor of 4. Worked: a form at half the default width and full
        ' height gives 11 * 0.5 = 5.5, which the Integer assignment rounds to 6.
        If ScreenW > ScreenH Then
            FontPenSize = 11 * ScreenH
        Else
            FontPenSize = 11 * ScreenW
        End If
        If FontPenSize < 4 Then FontPenSize = 4
        TextFont = New Font("Arial", FontPenSize)

        ' Sizes LinePoints to the visible part of the written wave: EndPosition - EditLeft + 1
        ' samples when the wave ends inside the window, 1 when it ends left of it, and EditWidth +
        ' 1 when it runs past the right edge. Worked: EditLeft 100, EditWidth 1000 and EndPosition
        ' 349 give 250 points.
        If EndPosition >= 0 Then   'Have Wave
            If (EndPosition - EditLeft < EditWidth) And (EndPosition >= EditLeft) Then
                ReDim LinePoints(EndPosition - EditLeft)
            ElseIf EndPosition < EditLeft Then
                ReDim LinePoints(0)
            Else
                ReDim LinePoints(EditWidth)
            End If
        Else
            ReDim LinePoints(1)
        End If

        ' A new canvas on each redraw keeps the bitmap matched to the current client size.
        MP = New MyCanvas(Me.ClientSize.Width, Me.ClientSize.Height, Me.BackColor)

        Me.MP.MyGraphic.Clear(Me.BackColor)

        ''OK, Draw Grid, Borders

        MP.CustomHeight = -(EditHeight * 1.15)
        ' The frame is 10% wider and 15% taller than the edit window and starts 7.5% of the width
        ' left of it and 5% of the height above it, leaving margins for the labels; the height is
        ' given negative, and every later drawing call maps through this frame.
        MP.CustomWidth = (EditWidth) * 1.1
        MP.CustomLeft = EditLeft - ((EditWidth) * 0.075)
        MP.CustomTop = EditTop + (EditHeight * 0.05)


        ''Draw Background for Grid
        Dim OrgBrush As Brush = New SolidBrush(GridBackgroundColor)
        ' The grid area is painted first so that the lines, the wave and the marker draw over it.
        MP.MyGraphic.FillRectangle(OrgBrush, MP.CXtoPix(EditLeft), MP.CYtoPix(EditTop), MP.CWtoPix(EditWidth), MP.CHtoPix(EditHeight))

        ''Draw Secondary Grid Lines 
        LinePen.Color = Color.Black

        tmpy = EditTop - EditHeight
        tmpx = EditLeft

        ' Recomputed from the window on each redraw, the same way ViewAll and New set them.
        EditXDiv = EditWidth / 10
        EditYDiv = EditHeight / 8

        ' Aims at about 100 x and 80 y subdivisions, with the spacing rounded to 0.1. Worked:
        ' EditWidth 1000 gives 10 and EditWidth 8 gives 0.1. Much smaller spans round the spacing
        ' to 0, so the division counts below rely on spans of at least 8, the limit LimitZoom
        ' and ZoomToSelect apply.
        If XGridlineAuto Then XSubGridlineSpacing = (CInt((Math.Abs(Me.EditWidth / 100) * 10)) / 10)
        If YGridlineAuto Then YSubGridlineSpacing = (CInt((Math.Abs(Me.EditHeight / 80) * 10)) / 10)

        XDivs = Math.Abs(EditWidth / XSubGridlineSpacing)
        YDivs = Math.Abs(EditHeight / YSubGridlineSpacing)

        ' Sub-grid lines start at the bottom and left edges and step by the spacing; the loops
        ' include the end count, so a count of 10 draws 11 lines.
        If DrawSubGrid Then

            LinePen.Color = GridSecondaryColor
            LinePen.DashStyle = Drawing2D.DashStyle.Dot
            LinePen.Width = 1

            If YSubGridlineVisible Then
                For DivIndex = 0 To (YDivs) Step 1
                    tmpy = (EditTop - EditHeight) + (DivIndex * YSubGridlineSpacing)
                    MP.MyGraphic.DrawLine(LinePen, MP.CXtoPix(EditLeft), MP.CYtoPix(tmpy), MP.CXtoPix(EditWidth + EditLeft), MP.CYtoPix(tmpy))
                Next
            End If

            If XSubGridlineVisible Then
                For DivIndex = 0 To (XDivs) Step 1
                    tmpx = (EditLeft) + DivIndex * XSubGridlineSpacing
                    MP.MyGraphic.DrawLine(LinePen, MP.CXtoPix(tmpx), MP.CYtoPix(EditTop - EditHeight), MP.CXtoPix(tmpx), MP.CYtoPix(EditTop))
                Next
            End If

        End If
        LinePen.Color = GridPrimaryColor
        LinePen.DashStyle = Drawing2D.DashStyle.Solid
        LinePen.Width = 1

        ' In auto mode the main grid has 10 columns and 8 rows; a set spacing instead gives
        ' EditWidth / spacing columns and EditHeight / spacing rows.
        If XGridlineAuto Then XGridlineSpacing = Math.Abs(EditWidth / 10)
        If YGridlineAuto Then YGridlineSpacing = Math.Abs(EditHeight / 8)

        LineXDiv = Math.Abs(EditWidth / XGridlineSpacing)
        LineYDiv = Math.Abs(EditHeight / YGridlineSpacing)

        If YGridlineVisible Then
            For DivIndex = 0 To (LineYDiv) Step 1
                tmpy = (EditTop - EditHeight) + (DivIndex * YGridlineSpacing)
                MP.MyGraphic.DrawLine(LinePen, MP.CXtoPix(EditLeft), MP.CYtoPix(tmpy), MP.CXtoPix(EditWidth + EditLeft), MP.CYtoPix(tmpy))
            Next
        End If

        If XGridlineVisible Then
            For DivIndex = 0 To (LineXDiv) Step 1
                tmpx = (EditLeft) + DivIndex * XGridlineSpacing
                MP.MyGraphic.DrawLine(LinePen, MP.CXtoPix(tmpx), MP.CYtoPix(EditTop - EditHeight), MP.CXtoPix(tmpx), MP.CYtoPix(EditTop))
            Next
        End If

        MP.MyGraphic.DrawRectangle(LinePen, MP.CXtoPix(EditLeft), MP.CYtoPix(EditTop), MP.CWtoPix(EditWidth), MP.CHtoPix(EditHeight))

        ' Each sample adds two points, at its own x and at the next x with the same y, so
        ' DrawLines draws a step shape where a value holds until the next sample. Worked: values 5
        ' and 9 at x 0 and 1 give (0,5), (1,5), (1,9), (2,9) before pixel mapping.
        ReDim PointsPen((LinePoints.Length * 2) - 1)
        For i = 0 To LinePoints.Length - 1
            ' Only indexes that exist in Pts are read.
            If i + EditLeft <= UBound(Pts) Then
                LinePoints(i).X = MP.CXtoPix(i + EditLeft)
                LinePoints(i).Y = MP.CYtoPix(Pts(i + EditLeft))

                PointsPen(i * 2).X = MP.CXtoPix(i + EditLeft)
                PointsPen(i * 2).Y = MP.CYtoPix((Pts(i + EditLeft)))
                PointsPen(i * 2 + 1).X = MP.CXtoPix(i + 1 + EditLeft)
                PointsPen(i * 2 + 1).Y = PointsPen(i * 2).Y
            End If
        Next

        ' Two or more elements are needed for DrawLines to draw a line.
        If UBound(LinePoints) >= 1 Then
            LinePen.Color = Color.Red
            LinePen.Width = 1
            MP.MyGraphic.DrawLines(LinePen, PointsPen)
        End If

        Dim BorderBrush As New SolidBrush(Me.BackColor)

        ' Repaints the background in strips above, below and right of the grid, hiding wave
        ' segments drawn past the window; the 2-pixel offsets leave the border line visible.
        MP.MyGraphic.FillRectangle(BorderBrush, MP.CXtoPix(EditLeft), 0, Me.ClientSize.Width, MP.CYtoPix(EditTop) - 2)
        MP.MyGraphic.FillRectangle(BorderBrush, MP.CXtoPix(EditLeft), MP.CYtoPix(EditTop - EditHeight) + 2, Me.ClientSize.Width, Me.ClientSize.Height - MP.CYtoPix(EditTop - EditHeight))
        MP.MyGraphic.FillRectangle(BorderBrush, MP.CXtoPix(EditLeft + EditWidth) + 2, MP.CYtoPix(EditTop), Me.ClientSize.Width - MP.CXtoPix(EditWidth + EditLeft), MP.CHtoPix(EditHeight))

        ''Draw Insert Position Marker    
        If InsertPosition <= UBound(Pts) Then
            Y_Position = Pts(InsertPosition)

            ' The marker is a brown cross 14 pixels wide and tall at the cursor sample, drawn only
            ' when both its index and its value fall inside the window.
            If (((InsertPosition >= EditLeft) And (InsertPosition <= (EditLeft + EditWidth))) And ((Y_Position >= EditTop - EditHeight) And (Y_Position <= EditTop))) Then

                LinePen.Width = 3
                LinePen.Color = Color.Brown
                MP.MyGraphic.DrawLine(LinePen, MP.CXtoPix(InsertPosition) - 7, MP.CYtoPix(Y_Position), MP.CXtoPix(InsertPosition) + 7, MP.CYtoPix(Y_Position))
                MP.MyGraphic.DrawLine(LinePen, MP.CXtoPix(InsertPosition), MP.CYtoPix(Pts(InsertPosition)) + 7, MP.CXtoPix(InsertPosition), MP.CYtoPix(Y_Position) - 7)
                LinePen.Width = 1
            End If
        End If

        ''Writing Axis
        LinePen.Color = Color.Black
        LinePen.Width = 1

        ' Y labels sit at the main grid rows, spaced EditHeight / LineYDiv apart; the bottom label
        ' is raised more than the others so it does not touch the x labels under the grid.
        For DivIndex = 0 To LineYDiv Step 1
            tmpy = (EditTop - EditHeight) + (DivIndex * EditHeight / LineYDiv)
            StrTmp = FormatNumber(tmpy, 0, , , TriState.True)

            TextSize = TextRenderer.MeasureText(StrTmp, TextFont)

            If DivIndex > 0 Then
                MP.MyGraphic.DrawString(StrTmp, TextFont, Brushes.Black, MP.CXtoPix(EditLeft) - TextSize.Width - 2, CInt(MP.CYtoPix(tmpy) - TextSize.Height * 0.5))
            Else
                MP.MyGraphic.DrawString(StrTmp, TextFont, Brushes.Black, MP.CXtoPix(EditLeft) - TextSize.Width - 2, CInt(MP.CYtoPix(tmpy) - TextSize.Height * 0.8))
            End If
        Next

        ' X labels are centred under each main column except the last, which is drawn after the
        ' loop so it can be pulled left when it would run past the canvas edge.
        For DivIndex = 0 To LineXDiv Step 1
            tmpx = (EditLeft) + (DivIndex * EditWidth / LineXDiv)
            StrTmp = FormatNumber(tmpx, 0, , , TriState.True)
            TextSize = TextRenderer.MeasureText(StrTmp, TextFont)

            If DivIndex < CInt(LineXDiv) Then
                MP.MyGraphic.DrawString(StrTmp, TextFont, Brushes.Black, CInt(MP.CXtoPix(tmpx) - TextSize.Width / 2), MP.CYtoPix(EditTop - EditHeight) + 2)
            End If

        Next

        tmpx = (EditLeft) + (EditWidth)

        StrTmp = FormatNumber(tmpx, 0, , , TriState.True)
        TextSize = TextRenderer.MeasureText(Trim(StrTmp), TextFont)

        ' Worked: if the right edge maps to pixel 790 and the label is 40 pixels wide on an
        ' 800-pixel canvas, 790 + 20 passes 800, so the label is drawn at 760 instead of 770.
        If MP.CXtoPix(tmpx) + (TextSize.Width / 2) < MP.Width Then
            MP.MyGraphic.DrawString(StrTmp, TextFont, Brushes.Black, CInt(MP.CXtoPix(tmpx) - TextSize.Width / 2), MP.CYtoPix(EditTop - EditHeight) + 2)
        Else
            MP.MyGraphic.DrawString(StrTmp, TextFont, Brushes.Black, MP.Width - TextSize.Width, MP.CYtoPix(EditTop - EditHeight) + 2)
        End If
        ' The pen, font and brushes are disposed on each call, and this method runs on every mouse
        ' move of the line tool.
        LinePen.Dispose() : TextFont.Dispose() : OrgBrush.Dispose() : BorderBrush.Dispose()

    End Sub

#End Region

#Region "Update Form Information"

    ''Update Display information and Toolbar button status
    Public Sub RedrawForm(Optional ByVal HaveDrawSelection As Boolean = True)

        ''Update Cursor Vertial Value' 
        If InsertPosition > DefaultPoints - 1 Then InsertPosition = DefaultPoints - 1

        ' InsertPosition is kept below DefaultPoints before Pts is read at it. The order matters:
        ' the selection is blended in after DrawGraphic, and the form is painted only after both.
        DrawGraphic()

        ' With a non-empty selection the toolbar shows its start, its length counted inclusively
        ' and its y range; otherwise it shows the visible window. Worked: a selection from 10 to
        ' 20 shows a length of 11.
        If (SelectEndX - SelectStartX > 0) And (HaveDrawSelection) Then
            DrawSelection(MP.MyGraphic, MP.CXtoPix(SelectStartX), MP.CYtoPix(SelectStartY), MP.CXtoPix(SelectEndX), MP.CYtoPix(SelectEndY))

            mdiMain.SelectedXToolStripTextBox.Text = FormatNumber(CInt(SelectStartX), 0, , , TriState.True)
            mdiMain.SelectedXLengthToolStripTextBox.Text = FormatNumber(CInt(SelectEndX) - CInt(SelectStartX) + 1, 0, , , TriState.True)
            mdiMain.SelectedYToolStripTextBox.Text = FormatNumber(SelectStartY, 0, , , TriState.True)
            mdiMain.SelectedYStopToolStripTextBox.Text = FormatNumber(SelectEndY, 0, , , TriState.True)
            mdiMain.ToolStripLabel1.Text = "Selected:"
        Else
            mdiMain.SelectedXToolStripTextBox.Text = FormatNumber(CInt(EditLeft), 0, , , TriState.True)
            mdiMain.SelectedXLengthToolStripTextBox.Text = FormatNumber(CInt(EditWidth) + 1, 0, , , TriState.True)
            mdiMain.SelectedYToolStripTextBox.Text = FormatNumber(CInt(EditTop - EditHeight), 0, , , TriState.True)
            mdiMain.SelectedYStopToolStripTextBox.Text = FormatNumber(CInt(EditTop), 0, , , TriState.True)

            mdiMain.ToolStripLabel1.Text = "Display:"
        End If

        mdiMain.GotoCursorToolStripTextBox.Text = FormatNumber(InsertPosition, 0, , , TriState.True)
        mdiMain.CursorVerticalValueToolStripLabel.Text = FormatNumber(Pts(InsertPosition), 0, , , TriState.True)

        ' A fresh Graphics for the form each time, with the previous one disposed first; MouseMove
        ' draws its live feedback through this same g.
        If g IsNot Nothing Then g.Dispose()
        g = Me.CreateGraphics()
        g.DrawImage(MP.Mybmp, 0, 0)

        If UndoItems > 0 Then
            mdiMain.UndoToolStripButton.Enabled = True
        Else
            mdiMain.UndoToolStripButton.Enabled = False
        End If

        If RedoItems > 0 Then
            mdiMain.RedoToolStripButton.Enabled = True
        Else
            mdiMain.RedoToolStripButton.Enabled = False
        End If

        ' Clear is offered only when the wave extends past index 0.
        If EndPosition > 0 Then
            mdiMain.ClearToolStripButton.Enabled = True
            mdiMain.ClearAllToolStripMenuItem.Enabled = True
        Else
            mdiMain.ClearToolStripButton.Enabled = False
            mdiMain.ClearAllToolStripMenuItem.Enabled = False
        End If

        ' Cut, copy and the math functions need a selection that starts at or before the end of
        ' the wave.
        If (SelectEndX - SelectStartX > 0) And (SelectStartX <= EndPosition) Then
            mdiMain.CutToolStripButton.Enabled = True
            mdiMain.CutToolStripMenuItem.Enabled = True

            mdiMain.CopyToolStripMenuItem.Enabled = True
            mdiMain.CopyToolStripButton.Enabled = True
            mdiMain.EnableMathFunction(True)
        Else
            mdiMain.CutToolStripButton.Enabled = False
            mdiMain.CutToolStripMenuItem.Enabled = False
            mdiMain.CopyToolStripButton.Enabled = False
            mdiMain.CopyToolStripMenuItem.Enabled = False
            mdiMain.EnableMathFunction(False)
        End If

        ' Paste is only enabled here, never disabled; Form1_Activated disables it while CopyPts is
        ' Nothing.
        If Not (CopyPts Is Nothing) Then
            mdiMain.PasteToolStripButton.Enabled = True
            mdiMain.PasteToolStripMenuItem.Enabled = True
        End If

    End Sub

#End Region

#Region "Processing of Mouse interaction"

#Region "Draw the Selection Rectangle"

    Private Sub ViewSelected()
    End Sub

    ''' <summary>
    ''' Draws the selection as a column that spans the full edit height over the selected x range,
    ''' gray outside and steel blue inside the selected y range, blended with the canvas by
    ''' ColorBlending and drawn onto DestGraphic over a fresh copy of MP's bitmap.
    ''' </summary>
    Public Sub DrawSelection(ByRef DestGraphic As Graphics, ByVal SelStartPix_X As Integer, ByVal SelStartPix_Y As Integer, ByVal SelEndPix_X As Integer, ByVal SelEndPix_Y As Integer)
        Dim tW As Integer, tH As Integer, tmpX As Integer, tmpY As Integer
        Dim ColorB As ColorBlending
        Dim Bmp1, Bmp2 As Bitmap
        Dim Graph1, Graph2 As Graphics

        ' Corners may arrive in any order, so they are swapped into top-left and bottom-right and
        ' then clamped to the edit window in wave units.
        If SelEndPix_X < SelStartPix_X Then
            tmpX = SelEndPix_X
            SelEndPix_X = SelStartPix_X
            SelStartPix_X = tmpX
        End If

        If SelEndPix_Y < SelStartPix_Y Then
            tmpY = SelEndPix_Y
            SelEndPix_Y = SelStartPix_Y
            SelStartPix_Y = tmpY
        End If

        If MP.PixToCX(SelStartPix_X) < EditLeft Then
            SelStartPix_X = MP.CXtoPix(EditLeft)
        End If

        If MP.PixToCY(SelStartPix_Y) > EditTop Then
            SelStartPix_Y = MP.CYtoPix(EditTop)
        End If

        If MP.PixToCX(SelEndPix_X) > EditLeft + EditWidth Then
            SelEndPix_X = MP.CXtoPix(EditLeft + EditWidth)
        End If

        If MP.PixToCY(SelEndPix_Y) < EditTop - EditHeight Then
            SelEndPix_Y = MP.CYtoPix(EditTop - EditHeight)
        End If

        tW = SelEndPix_X - SelStartPix_X
        tH = SelEndPix_Y - SelStartPix_Y

        ' Nothing is drawn when the clamped area is empty or ends outside the client area. Bmp1 is
        ' placed inside Bmp2 at its offset below EditTop's pixel row. Worked: EditTop at pixel 30
        ' and a selection top at pixel 80 put the blue block 50 pixels down.
        If (tW > 0) And (tH > 0) And (SelEndPix_Y <= Me.ClientSize.Height) And (SelEndPix_X <= Me.ClientSize.Width) Then
            Bmp1 = New Bitmap(tW, tH)
            Bmp2 = New Bitmap(tW, MP.CHtoPix(EditHeight))
            ColorB = New ColorBlending()

            Graph1 = Graphics.FromImage(Bmp1)
            Graph1.Clear(Color.SteelBlue)

            Graph2 = Graphics.FromImage(Bmp2)
            Graph2.Clear(Color.Gray)
            Graph2.DrawImage(Bmp1, 0, SelStartPix_Y - MP.CYtoPix(EditTop))

            ColorB.BlendImages(Bmp2, 0, 0, Bmp2.Width, Bmp2.Height, MP.Mybmp, SelStartPix_X, MP.CYtoPix(EditTop), ColorBlending.BlendOperation.ROP_SourceAND)

            ' The whole canvas is drawn first so the previous overlay is covered before the new
            ' column is drawn.
            DestGraphic.DrawImage(MP.Mybmp, 0, 0)
            DestGraphic.DrawImage(Bmp2, SelStartPix_X, MP.CYtoPix(EditTop))
            Graph1.Dispose() : Graph2.Dispose() : Bmp1.Dispose() : Bmp2.Dispose()
        End If
    End Sub

#End Region

#Region "Mouse Down Action"

    ''' <summary>
    ''' Only the left button acts. The press point is mapped to wave coordinates and clamped to the
    ''' edit window; the line and pen tools then write samples at once, and the cursor tool starts a
    ''' selection.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim MouseDownFlag As Boolean

        Dim TmpInt As Integer, TmpPtsLen As Integer
        Dim PtStart As Double, PtEnd As Double
        Dim i As Integer
        Dim TmpArray() As Double



        MouseDownFlag = (e.Button = System.Windows.Forms.MouseButtons.Left)

        If MouseDownFlag Then
            MouseLeftDownFlag = True
            MouseDownX = MP.PixToCX(e.X)
            MouseDownY = MP.PixToCY(e.Y)

            If (MouseDownX < EditLeft) Then
                MouseDownX = EditLeft
            End If
            If (MouseDownX > EditLeft + EditWidth) Then
                MouseDownX = EditLeft + EditWidth
            End If
            If (MouseDownY > EditTop) Then
                MouseDownY = EditTop
            End If
            If (MouseDownY < EditTop - EditHeight) Then
                MouseDownY = EditTop - EditHeight
            End If


            If ((mdiMain.LineToolStripMenuItem.Checked) Or mdiMain.PenToolStripMenuItem.Checked) Then
                ''---------------Code for the Line OK

                If EndPosition < CInt(MouseDownX) Then
                    ' Clicking past the end of the wave first joins the last written sample to the
                    ' click with a straight ramp. Worked: EndPosition 100 with Pts(100) = 0 and a
                    ' click at x 110, y 50 write 0, 5, 10 ... 50 into indexes 100 to 110, leaving
                    ' InsertPosition at 110.
                    TmpInt = EndPosition
                    TmpPtsLen = MouseDownX

                    PtStart = Pts(TmpInt)
                    PtEnd = MouseDownY
                    ReDim TmpArray(TmpPtsLen - TmpInt)
                    For i = TmpInt To TmpPtsLen
                        Dim SubValue As Double = PtEnd - PtStart
                        Dim SumPoints As Integer = TmpPtsLen - TmpInt
                        TmpArray(i - TmpInt) = (SubValue / SumPoints) * (i - TmpInt) + PtStart
                    Next
                    InsertPosition = TmpInt
                    FillPointToWaveArray(TmpArray)
                    InsertPosition = TmpPtsLen
                Else
                    ' Inside the written wave a click overwrites only the sample under it; the
                    ' Integer assignment rounds the x to a whole index.
                    InsertPosition = MouseDownX
                    FillPointToWaveArray(MouseDownY)
                End If
                ' The pen keeps writing into the same array as Pts and remembers the press point
                ' as the start of its first stroke segment.
                If mdiMain.PenToolStripMenuItem.Checked Then
                    PenPts = Pts
                    MouseLastX = InsertPosition
                    MouseLastY = Pts(InsertPosition)
                End If
            End If

            If mdiMain.CursorToolStripMenuItem.Checked Then
                ''----------------Selection function-------------
                SelectStartX = MouseDownX
                ' The selection starts with zero width, which RedrawForm treats as no selection
                ' until MouseUp sets its end.
                SelectStartY = MouseDownY
                SelectEndX = SelectStartX
                SelectEndY = SelectEndY
            End If
            RedrawForm()

            ' Written after RedrawForm so the press position replaces the values it put in these
            ' boxes.
            mdiMain.SelectedXToolStripTextBox.Text = FormatNumber(CInt(MouseDownX), 0, , , TriState.True)
            mdiMain.SelectedYToolStripTextBox.Text = FormatNumber(MouseDownY, 0, , , TriState.True)

        End If

    End Sub
#End Region

#Region "MOUSE MOVE ACTION"

    ''' <summary>
    ''' Acts only while the left button is held. The line, pen and cursor tools give live feedback
    ''' through g without rebuilding the toolbar; the hand tool moves the window and redraws fully.
    ''' Any exception is shown in a message box instead of leaving the handler.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim tempX As Double, tempY As Double
        Dim tmpPtS As Double, tmpPtE As Double
        Dim tmpPtXS As Integer, tmpPtXE As Integer
        Dim i As Integer
        Dim tmpDx As Double, tmpDy As Double
        Dim tmpEx As Exception
        Dim MouseMoveFlag As Boolean

        MouseMoveFlag = (e.Button = System.Windows.Forms.MouseButtons.Left)

        If MouseMoveFlag Then
            Try
                tempX = MP.PixToCX(e.X)
                tempY = MP.PixToCY(e.Y)

                ''Draw the Boarder Line
                If mdiMain.LineToolStripMenuItem.Checked Then
                    ' The bitmap is rebuilt on each move to erase the previous rubber band, then
                    ' the band is drawn from the press point to the pointer.
                    DrawGraphic()

                    g.DrawImage(MP.Mybmp, 0, 0)
                    g.DrawLine(Pens.Blue, MP.CXtoPix(Me.MouseDownX), MP.CYtoPix(Me.MouseDownY), e.X, e.Y)
                End If

                ''Using a series of short Moves to Draw the Line
                If mdiMain.PenToolStripMenuItem.Checked Then
                    g.DrawLine(Pens.Blue, MP.CXtoPix(Me.MouseLastX), MP.CYtoPix(Me.MouseLastY), e.X, e.Y)

                    ' Orders the stretch left to right and clamps it to the window so the ramp
                    ' below runs up through the indexes. Worked: last point (10, 0) and pointer
                    ' (14, 40) write 0, 10, 20, 30, 40 into indexes 10 to 14.
                    If MouseLastX < tempX Then
                        tmpPtXS = MouseLastX
                        tmpPtXE = tempX
                        tmpPtS = MouseLastY
                        tmpPtE = tempY
                    Else
                        tmpPtXS = tempX
                        tmpPtXE = MouseLastX
                        tmpPtS = tempY
                        tmpPtE = MouseLastY
                    End If

                    If tmpPtXS < EditLeft Then tmpPtXS = EditLeft
                    If tmpPtXE < EditLeft Then tmpPtXE = EditLeft
                    If tmpPtXS > EditLeft + EditWidth Then tmpPtXS = EditLeft + EditWidth
                    If tmpPtXE > EditLeft + EditWidth Then tmpPtXE = EditLeft + EditWidth

                    If tmpPtS > EditTop Then tmpPtS = EditTop
                    If tmpPtE > EditTop Then tmpPtE = EditTop

                    If tmpPtS < EditTop - EditHeight Then tmpPtS = EditTop - EditHeight
                    If tmpPtE < EditTop - EditHeight Then tmpPtE = EditTop - EditHeight

                    ' A move within one index sets that sample to the start value, avoiding a
                    ' division by zero.
                    If tmpPtXS <> tmpPtXE Then
                        For i = tmpPtXS To tmpPtXE Step 1
                            PenPts(i) = ((tmpPtE - tmpPtS) / (tmpPtXE - tmpPtXS)) * (i - tmpPtXS) + tmpPtS
                        Next
                    Else
                        PenPts(tmpPtXS) = tmpPtS
                    End If

                    MouseLastX = tempX
                    MouseLastY = tempY

                    ' EndPosition grows to the pointer, but not past the window's right edge.
                    If CInt(MouseLastX) > EndPosition Then EndPosition = CInt(MouseLastX)
                    If EndPosition > EditLeft + EditWidth Then EndPosition = EditLeft + EditWidth
                End If


                ''Working on selection function
                If mdiMain.CursorToolStripMenuItem.Checked Then

                    ' Length is shown inclusively, so a press at 10 with the pointer at 20 shows
                    ' 11.
                    mdiMain.SelectedXLengthToolStripTextBox.Text = FormatNumber(CInt(tempX) - CInt(MouseDownX) + 1, 0, , , TriState.True)
                    mdiMain.SelectedYStopToolStripTextBox.Text = FormatNumber(CInt(tempY), 0, , , TriState.True)

                    ' Draws the rubber-band selection straight onto the form from the press point
                    ' to the pointer, without rebuilding the bitmap.
                    DrawSelection(g, MP.CXtoPix(Me.MouseDownX), MP.CYtoPix(Me.MouseDownY), e.X, e.Y)

                End If

                If mdiMain.HandToolStripMenuItem.Checked Then

                    ' Moves the window against the drag by the distance between the pointer and
                    ' the press point in wave units, then clamps it inside 0 to DefaultPoints and
                    ' ±DefaultVpp. RedrawForm replaces MP with a frame at the new position, so
                    ' later moves map the pointer through that moved frame.
                    tmpDx = MP.PixToCX(e.X)
                    tmpDy = MP.PixToCY(e.Y)
                    EditLeft = EditLeft - (tmpDx - MouseDownX)
                    If EditLeft + EditWidth > DefaultPoints Then EditLeft = DefaultPoints - EditWidth
                    If EditLeft < 0 Then EditLeft = 0

                    EditTop = EditTop - (tmpDy - MouseDownY)
                    If EditTop > DefaultVpp Then EditTop = DefaultVpp
                    If EditTop - EditHeight < -DefaultVpp Then EditTop = -DefaultVpp + EditHeight

                    RedrawForm()
                End If
            Catch tmpEx
                MsgBox(tmpEx.ToString)
            End Try
        End If


    End Sub

#End Region

#Region "Mouse Up Action"

    ''' <summary>
    ''' Finishes the action of whichever tool is checked: commits the line, closes a pen stroke, or
    ''' fixes the selection and the cursor; the line and pen paths each save an undo state.
    ''' </summary>
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ''Start Draw the line or pen


        Dim TmpInt As Integer, PtStart As Integer

        Dim PtdStart As Double, PtdEnd As Double
        Dim i As Integer
        Dim TmpArray() As Double


        MouseUpX = MP.PixToCX(e.X)
        MouseUpY = MP.PixToCY(e.Y)

        ' Limits on the raw release point; each tool clamps it again to the window below.
        If (MouseUpX < 0) Then
            MouseUpX = 0
        End If
        If (MouseUpY > 32767) Then
            MouseUpY = 32767
        End If
        If (MouseUpY < -32767) Then
            MouseUpY = -32767
        End If

        If mdiMain.LineToolStripMenuItem.Checked Then
            ' Orders the two ends left to right, carrying each end's value with it; TmpInt and
            ' PtStart are Integers, so the x values round to whole indexes.
            If MouseDownX < MouseUpX Then
                TmpInt = MouseDownX
                PtStart = MouseUpX

                PtdStart = MouseDownY
                PtdEnd = MouseUpY
            Else
                TmpInt = MouseUpX
                PtStart = MouseDownX

                PtdStart = MouseUpY
                PtdEnd = MouseDownY
            End If

            If TmpInt < EditLeft Then TmpInt = EditLeft
            If PtStart < EditLeft Then PtStart = EditLeft
            If TmpInt > EditLeft + EditWidth Then TmpInt = EditLeft + EditWidth
            If PtStart > EditLeft + EditWidth Then PtStart = EditLeft + EditWidth

            If PtdStart > EditTop Then PtdStart = EditTop
            If PtdEnd > EditTop Then PtdEnd = EditTop

            If PtdStart < EditTop - EditHeight Then PtdStart = EditTop - EditHeight
            If PtdEnd < EditTop - EditHeight Then PtdEnd = EditTop - EditHeight

            ' Equal ends write nothing but still move the cursor. Worked: ends (20, -100) and (24,
            ' 100) give a step of 50 and write -100, -50, 0, 50, 100 into indexes 20 to 24.
            If TmpInt <> PtStart Then
                ReDim TmpArray(PtStart - TmpInt)
                For i = TmpInt To PtStart
                    Dim SubValue As Double = PtdEnd - PtdStart
                    Dim SumPoints As Integer = PtStart - TmpInt
                    TmpArray(i - TmpInt) = (SubValue / SumPoints) * (i - TmpInt) + PtdStart
                Next
                InsertPosition = TmpInt
                FillPointToWaveArray(TmpArray)
            End If
            ' The cursor is left on the right end of the line, replacing the one-past value
            ' FillPointToWaveArray set.
            InsertPosition = PtStart
            SaveToUndo()
            RedrawForm()
        End If
        If mdiMain.PenToolStripMenuItem.Checked Then
            ''paint the pen


            InsertPosition = 0
            ' EndPosition grows to the further of the press and release x, clamped to the window's
            ' right edge. PenPts is the same array as Pts, so the copy below from index 0 writes
            ' each value onto itself, and its effect is to set InsertPosition and EndPosition.
            If EndPosition < CInt(MouseUpX) Then EndPosition = MouseUpX
            If EndPosition < CInt(MouseDownX) Then EndPosition = MouseDownX
            If EndPosition > EditLeft + EditWidth Then EndPosition = EditLeft + EditWidth

            FillPointToWaveArray(PenPts, 0, EndPosition)
            ' The cursor goes to the release point, or to EndPosition when the release lies past
            ' it.
            If EndPosition < CInt(MouseUpX) Then
                InsertPosition = EndPosition
            Else
                InsertPosition = MouseUpX
            End If
            SaveToUndo()
            RedrawForm()

        End If

        ''After Draw the line or line update the insert point position 

        If mdiMain.CursorToolStripMenuItem.Checked Then
            ' The release is compared with the start set in MouseDown, and the two are swapped
            ' when the drag went left or down.
            If MouseUpX < SelectStartX Then
                SelectEndX = SelectStartX
                SelectStartX = MouseUpX
            Else
                SelectEndX = MouseUpX
            End If
            If MouseUpY < SelectStartY Then
                SelectEndY = SelectStartY
                SelectStartY = MouseUpY
            Else
                SelectEndY = MouseUpY
            End If

            If SelectStartX < EditLeft Then SelectStartX = EditLeft
            If SelectStartX > EditLeft + EditWidth Then SelectStartX = EditLeft + EditWidth

            If SelectEndX < EditLeft Then SelectEndX = EditLeft
            If SelectEndX > EditLeft + EditWidth Then SelectEndX = EditLeft + EditWidth

            If SelectStartY < EditTop - EditHeight Then SelectStartY = EditTop - EditHeight
            If SelectStartY > EditTop Then SelectStartY = EditTop

            If SelectEndY < EditTop - EditHeight Then SelectEndY = EditTop - EditHeight
            If SelectEndY > EditTop Then SelectEndY = EditTop

            ' A release inside the written wave puts the cursor there, and one past the end puts
            ' it just after the last sample; the clamps below keep it inside the window, inside
            ' Pts and no further than EndPosition + 1.
            If ((CInt(MouseUpX) >= 0) And (CInt(MouseUpX) <= EditLeft + EditWidth) And (CInt(MouseUpX) <= EndPosition)) Then
                InsertPosition = CInt(MouseUpX)
            Else
                If CInt(MouseUpX) > EndPosition Then
                    InsertPosition = EndPosition + 1
                Else
                    ''Out of Range
                End If
            End If

            If InsertPosition < EditLeft Then InsertPosition = EditLeft
            If InsertPosition > UBound(Pts) Then InsertPosition = UBound(Pts)
            If InsertPosition > EndPosition + 1 Then InsertPosition = EndPosition + 1

            RedrawForm()
        End If

    End Sub
#End Region

#End Region

#Region "Zoom In And Zoom Out the Screen according to current zoom ratio"

    ''' <summary>
    ''' Makes the selection the new window. The selection is first clamped to the full range; a zero
    ''' width or height after the Long conversion shows a message in the language mdiMain.languageOK
    ''' selects and changes nothing.
    ''' </summary>
    Public Sub ZoomToSelect()
        Dim tmpMsg As String
        Dim tmpWidth As Long, tmpHeight As Long

        If SelectStartX < 0 Then SelectStartX = 0
        If SelectStartX > DefaultPoints Then SelectStartX = DefaultPoints
        If SelectEndX < 0 Then SelectEndX = 0
        If SelectEndX > DefaultPoints Then SelectEndX = DefaultPoints

        If SelectStartY < -DefaultVpp Then SelectStartY = -DefaultVpp
        If SelectStartY > DefaultVpp Then SelectStartY = DefaultVpp
        If SelectEndY < -DefaultVpp Then SelectEndY = -DefaultVpp
        If SelectEndY > DefaultVpp Then SelectEndY = DefaultVpp

        tmpWidth = SelectEndX - SelectStartX
        tmpHeight = SelectEndY - SelectStartY

        If (tmpHeight = 0) Or (tmpWidth = 0) Then
            If mdiMain.languageOK Then
                tmpMsg = "Selection too small!"
            Else
                tmpMsg = "文件太小！"
            End If

            MsgBox(tmpMsg, MsgBoxStyle.Exclamation)
        Else
            ' SelectEndY is the top because MouseUp orders y so End holds the larger value;
            ' RedrawForm(False) leaves the old selection undrawn over the zoomed view.
            EditLeft = Me.SelectStartX
            EditTop = Me.SelectEndY
            EditHeight = tmpHeight
            EditWidth = tmpWidth
            If EditLeft < 0 Then EditLeft = 0
            If EditLeft + EditWidth > DefaultPoints Then EditWidth = DefaultPoints - EditLeft
            If EditLeft + EditWidth < 0 Then EditWidth = -EditLeft
            If EditTop > DefaultVpp Then EditTop = DefaultVpp
            If EditTop - EditHeight < -DefaultVpp Then EditHeight = EditTop + DefaultVpp
            If EditTop - EditHeight > DefaultVpp Then EditHeight = EditTop - DefaultVpp
            ' The grid needs spans of at least 8, as LimitZoom keeps them.
            If EditWidth < 8 Then EditWidth = 8
            If EditHeight < 8 Then EditHeight = 8

            SaveToUndo()
            RedrawForm(False)
        End If

    End Sub

    ''' <summary>
    ''' Centre for LimitZoom, taken from the cursor sample index and its value.
    ''' </summary>
    Private XCenter As Double, YCenter As Double

    ''' <summary>
    ''' Halves the width, rounding down, and shrinks the height to 80% truncated to three decimals,
    ''' around the cursor. Worked: width 1000 and height 200 become 500 and 160.
    ''' </summary>
    Public Sub ZoomIn()
        XCenter = InsertPosition
        YCenter = Pts(InsertPosition)

        EditWidth = Int(EditWidth / 2)
        EditHeight = Int(EditHeight * 0.8 * 1000) / 1000

        LimitZoom()
        SaveToUndo()
        RedrawForm()
    End Sub

    ''' <summary>
    ''' Doubles the width and grows the height to 120%, around the cursor; LimitZoom caps both at
    ''' the full range. Worked: width 1000 and height 200 become 2000 and 240.
    ''' </summary>
    Public Sub ZoomOut()
        XCenter = InsertPosition
        YCenter = Pts(InsertPosition)

        EditWidth = Int(EditWidth * 2)
        EditHeight = Int(EditHeight * 1.2 * 1000) / 1000

        LimitZoom()
        SaveToUndo()
        RedrawForm()
    End Sub

    ''' <summary>
    ''' Clamps the sizes to at least 8 and at most the full range, centres the window on XCenter and
    ''' YCenter, then shifts it back inside the range without resizing. Worked: XCenter 100 and
    ''' width 500 give EditLeft -150, which moves to 0.
    ''' </summary>
    Private Sub LimitZoom()

        If EditWidth < 8 Then EditWidth = 8
        If EditWidth > DefaultPoints Then EditWidth = DefaultPoints - 1
        If EditHeight < 8 Then EditHeight = 8
        If EditHeight > 2 * DefaultVpp Then EditHeight = 2 * DefaultVpp

        EditLeft = XCenter - (EditWidth / 2)
        EditTop = YCenter + (EditHeight / 2)

        If EditLeft < 0 Then EditLeft = 0
        If EditLeft + EditWidth > DefaultPoints Then EditLeft = DefaultPoints - EditWidth
        If EditTop > DefaultVpp Then EditTop = DefaultVpp
        If EditTop - EditHeight < -DefaultVpp Then EditTop = -DefaultVpp + EditHeight

    End Sub

    ''' <summary>
    ''' Shows the full range of samples and values; the undo record lets undo return to the previous
    ''' view.
    ''' </summary>
    Public Sub ViewAll()

        EditWidth = DefaultPoints - 1
        EditLeft = 0
        EditTop = DefaultVpp
        EditHeight = DefaultVpp * 2
        ZoomR = 0

        EditXDiv = EditWidth / 10
        EditYDiv = EditHeight / 8
        SaveToUndo()
        RedrawForm()
    End Sub

#End Region

#Region "Function Functions and Suport Functions"

    ''' <summary>
    ''' Copies Pt from its lower bound into Pts from InsertPosition until either array runs out,
    ''' leaves InsertPosition one past the last written index and grows EndPosition to that index.
    ''' Worked: InsertPosition 10 and five values write indexes 10 to 14, leaving InsertPosition 15
    ''' and EndPosition at least 14.
    ''' </summary>
    Public Sub FillPointToWaveArray(ByRef Pt() As Double)
        Dim tmpLen1 As Integer, tmpLen2 As Integer

        tmpLen1 = LBound(Pt)
        tmpLen2 = InsertPosition
        Do While Not ((tmpLen1 > UBound(Pt)) Or (tmpLen2 > UBound(Pts)))
            Pts(tmpLen2) = Pt(tmpLen1)
            tmpLen1 += 1
            tmpLen2 += 1
        Loop
        If tmpLen2 > 0 Then InsertPosition = tmpLen2

        ' Writing through the last index of Pts counts as full: the message shows and the cursor
        ' and the end are pulled back to the last index and the one before it.
        If tmpLen2 > UBound(Pts) Then
            Dim tmpMsg As String
            If mdiMain.languageOK Then
                tmpMsg = "Memory Full!"
            Else
                tmpMsg = " 存储器已满！"
            End If

            MsgBox(tmpMsg, MsgBoxStyle.Exclamation)
            InsertPosition = UBound(Pts)
            EndPosition = InsertPosition - 1
        Else
            If InsertPosition > EndPosition + 1 Then EndPosition = InsertPosition - 1
            If InsertPosition > UBound(Pts) Then InsertPosition = UBound(Pts)
        End If

    End Sub

    ''' <summary>
    ''' The same copy for Pt indexes srStartIndex to srStopIndex inclusive; MouseUp uses it to close
    ''' a pen stroke.
    ''' </summary>
    Public Sub FillPointToWaveArray(ByRef Pt() As Double, ByVal srStartIndex As Integer, ByVal srStopIndex As Integer)
        Dim tmpLen1 As Integer, tmpLen2 As Integer

        tmpLen1 = srStartIndex
        tmpLen2 = InsertPosition
        Do While Not ((tmpLen1 > srStopIndex) Or (tmpLen2 > UBound(Pts)))
            Pts(tmpLen2) = Pt(tmpLen1)
            tmpLen1 += 1
            tmpLen2 += 1
        Loop
        If tmpLen2 > 0 Then InsertPosition = tmpLen2

        If tmpLen2 > UBound(Pts) + 1 Then
            Dim tmpMsg As String
            If mdiMain.languageOK Then
                tmpMsg = "Memory Full!"
            Else
                tmpMsg = " 存储器已满！"
            End If

            MsgBox(tmpMsg, MsgBoxStyle.Exclamation)
            InsertPosition = UBound(Pts)
            EndPosition = InsertPosition - 1
        Else
            If (InsertPosition - 1 > EndPosition) Then EndPosition = InsertPosition - 1
            If InsertPosition > UBound(Pts) Then InsertPosition = UBound(Pts)
        End If

    End Sub
    ''just insert one point
    Public Sub FillPointToWaveArray(ByVal PtVal As Double)
        ' EndPosition grows only to the index just before the written sample.
        Pts(InsertPosition) = PtVal
        If InsertPosition - 1 > EndPosition Then EndPosition = (InsertPosition - 1)
    End Sub

    ''Copy a selectino of wave from srartX to  endX
    Public Sub CopyWave()

        ' Copies the selection into the shared CopyPts, inclusive of both ends and cut short at
        ' EndPosition. Worked: selection 10 to 20 with EndPosition 15 copies indexes 10 to 15 as
        ' CopyPts(0 to 5). A count of 0 or less, as for a selection 10 to 10, copies nothing and
        ' leaves CopyPts as it was.
        Dim i As Integer, WavePointsNumber As Integer, tmpEndX As Integer, tmpStartX As Integer

        tmpStartX = SelectStartX
        tmpEndX = SelectEndX
        If tmpEndX <= EndPosition Then
            WavePointsNumber = tmpEndX - tmpStartX
        Else
            WavePointsNumber = EndPosition - tmpStartX
        End If

        If WavePointsNumber <= 0 Then Exit Sub

        ReDim CopyPts(WavePointsNumber)

        For i = tmpStartX To tmpStartX + WavePointsNumber
            CopyPts(i - tmpStartX) = Pts(i)    '' from tmpStartX to tmpEndX
        Next

        RedrawForm()
    End Sub

    ''Cut a selectino of wave from srartX to  endX
    Public Sub CutWave(Optional ByRef SaveUndo As Boolean = True)

        ' Copies the selection like CopyWave, then closes the gap by moving later samples left,
        ' with zeros where the source passes the end of Pts. Worked: cutting 10 to 19 with
        ' EndPosition 99 copies 10 values, shifts indexes 20 to 109 into 10 to 99 and sets
        ' EndPosition to 89.
        Dim i As Integer, WavePointsNumber As Integer, tmpEndX As Integer, tmpStartX As Integer

        tmpStartX = SelectStartX
        tmpEndX = SelectEndX
        If tmpEndX <= EndPosition Then
            WavePointsNumber = tmpEndX - tmpStartX
        Else
            WavePointsNumber = EndPosition - tmpStartX
        End If

        ReDim CopyPts(WavePointsNumber)

        For i = tmpStartX To tmpStartX + WavePointsNumber
            CopyPts(i - tmpStartX) = Pts(i)    '' from tmpStartX to tmpEndX
        Next
        For i = tmpStartX To EndPosition
            If i + WavePointsNumber + 1 <= UBound(Pts) Then
                Pts(i) = Pts(i + WavePointsNumber + 1)
            Else
                Pts(i) = 0
            End If
        Next
        ' The cursor is kept no further than one past the new end, and the selection is cleared
        ' because its range no longer matches the data; SaveUndo False skips the undo record.
        EndPosition = EndPosition - (WavePointsNumber + 1)
        If EndPosition < 0 Then EndPosition = 0
        If InsertPosition > EndPosition + 1 Then InsertPosition = (EndPosition + 1)
        If EndPosition = 0 Then InsertPosition = 0
        If (InsertPosition > UBound(Pts)) Then InsertPosition = UBound(Pts)
        SelectStartX = 0
        SelectStartY = 0
        SelectEndX = 0
        SelectEndY = 0
        If SaveUndo Then SaveToUndo()
        RedrawForm()
    End Sub

#Region "Paste Wave"

    Public Sub PasteWave(ByRef SourcePts() As Double, Optional ByRef SaveUndo As Boolean = True)
        ''1.copy the from insert position  to the end of the pts() to Tmp array()
        ''2.over write from the insert position
        '' 3. Append the origanl data

        Try
            ' TmpArray holds the UBound(Pts) - InsertPosition samples from the cursor up to the
            ' second-last index of Pts, so they can be written back after the pasted block.
            Dim i As Integer, TmpEnd As Integer = UBound(Pts) - InsertPosition
            Dim TmpArray() As Double
            Dim TmpPosition As Integer, InsertIndex As Integer

            If TmpEnd > 0 Then
                ReDim TmpArray(TmpEnd - 1)
                TmpPosition = 0
                Do While Not (((TmpPosition + InsertPosition) > UBound(Pts)) Or (TmpPosition > UBound(TmpArray)))
                    TmpArray(TmpPosition) = Pts(TmpPosition + InsertPosition)
                    TmpPosition = TmpPosition + 1
                Loop
            End If

            ' The block is cut short at the end of Pts. Worked: InsertPosition 5 and three source
            ' values write indexes 5 to 7, then the saved samples are written from index 8, and
            ' EndPosition grows by 3, capped at DefaultPoints - 1.
            For i = 0 To UBound(SourcePts)
                TmpPosition = i + InsertPosition
                If TmpPosition > UBound(Pts) Then Exit For
                Pts(TmpPosition) = SourcePts(i)
            Next

            InsertPosition = TmpPosition + 1
            EndPosition = EndPosition + UBound(SourcePts) + 1
            If (TmpPosition > EndPosition) And (TmpPosition <= UBound(Pts)) Then EndPosition = TmpPosition
            If EndPosition > DefaultPoints - 1 Then EndPosition = DefaultPoints - 1
            If InsertPosition > EndPosition + 1 Then InsertPosition = EndPosition + 1

            InsertIndex = 0
            TmpPosition = InsertPosition
            If Not (TmpArray Is Nothing) Then
                Do While Not ((TmpPosition > UBound(Pts)) Or (InsertIndex > UBound(TmpArray)))

                    Pts(TmpPosition) = TmpArray(InsertIndex)
                    TmpPosition = TmpPosition + 1
                    InsertIndex = InsertIndex + 1
                Loop

            End If

            ' An exception anywhere above goes to the empty Catch, so a partial paste keeps what
            ' was written but gets no undo record and no redraw.
            If SaveUndo Then SaveToUndo()

            RedrawForm()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces the whole wave with SourcePts placed from the insert point set in
    ''' frmSendOutProgress. ClearWave runs first and records its own undo state and redraw, so undo
    ''' after this returns first to the cleared wave.
    ''' </summary>
    Public Sub PasteWaveOver(ByRef SourcePts() As Double, Optional ByRef SaveUndo As Boolean = True)
        Dim TmpPosition As Integer
        ClearWave()
        For i As Integer = 0 To UBound(SourcePts)
            TmpPosition = i + frmSendOutProgress.nupInsertpoint.Value
            If TmpPosition > UBound(Pts) Then Exit For
            Pts(TmpPosition) = SourcePts(i)
        Next

        InsertPosition = TmpPosition + 1

        ' EndPosition becomes the last written index when that lies past the end ClearWave reset
        ' to 0.
        If (TmpPosition > EndPosition) And (TmpPosition <= UBound(Pts)) Then EndPosition = TmpPosition

        If EndPosition > DefaultPoints - 1 Then EndPosition = DefaultPoints - 1

        If InsertPosition > EndPosition + 1 Then InsertPosition = EndPosition + 1

        If InsertPosition > UBound(Pts) Then InsertPosition = UBound(Pts)

        If SaveUndo Then SaveToUndo()

        RedrawForm()
    End Sub
#End Region

    ''' <summary>
    ''' Zeros indexes 0 to DefaultPoints, the bounds New gives Pts, resets the cursor, the end and
    ''' the selection, and records the empty wave as an undo state.
    ''' </summary>
    Public Sub ClearWave()

        For i As Integer = 0 To DefaultPoints
            Pts(i) = 0
        Next

        InsertPosition = 0
        EndPosition = 0

        SelectStartX = 0
        SelectStartY = 0
        SelectEndX = 0
        SelectEndY = 0

        SaveToUndo()
        RedrawForm()
    End Sub

    ''' <summary>
    ''' Steps OperTimes back by one and restores the record before the current one: the wave, the
    ''' window, EndPosition and InsertPosition. Worked: with the base record in slot 0 and one edit
    ''' in slot 1, OperTimes is 2; undo makes it 1 and restores slot 0, and redo makes it 2 again
    ''' and restores slot 1.
    ''' </summary>
    Public Sub UndoWave()
        Dim i As Integer, UndoRecordIndex As Integer

        If UndoItems > 0 Then

            OperTimes = OperTimes - 1
            UndoRecordIndex = (OperTimes - 1) Mod AcceptUndoTimes

            For i = 0 To DefaultPoints
                Pts(i) = UndoArray(UndoRecordIndex).WavePoints(i)
            Next

            EditHeight = UndoArray(UndoRecordIndex).EditHeight
            EditLeft = UndoArray(UndoRecordIndex).EditLeft
            EditTop = UndoArray(UndoRecordIndex).EditTop
            EditWidth = UndoArray(UndoRecordIndex).EditWidth
            EndPosition = UndoArray(UndoRecordIndex).EndPosition
            InsertPosition = UndoArray(UndoRecordIndex).InsertPosition

            UndoItems = UndoItems - 1
            ' When the slot before the restored one is the newest save, the next undo would bring
            ' back the newest state, so the undo count drops to 0. Worked: with LastSaveIndex 4
            ' and slot 5 restored, (5 - 1 + 11) Mod 11 is 4.
            If ((UndoRecordIndex - 1 + AcceptUndoTimes) Mod AcceptUndoTimes) = LastSaveIndex Then
                UndoItems = 0
            End If

            If RedoItems < AcceptUndoTimes Then RedoItems = RedoItems + 1
        End If

        RedrawForm()
    End Sub

    ''' <summary>
    ''' Moves OperTimes forward and restores that slot, the one the matching undo moved away from;
    ''' only RedoItems steps are allowed, and any SaveToUndo sets it to 0.
    ''' </summary>
    Public Sub RedoWave()
        Dim i As Integer, UndoRecordIndex As Integer

        If RedoItems > 0 Then
            OperTimes = OperTimes + 1

            UndoRecordIndex = (OperTimes - 1) Mod AcceptUndoTimes

            For i = 0 To DefaultPoints
                Pts(i) = UndoArray(UndoRecordIndex).WavePoints(i)
            Next

            EditHeight = UndoArray(UndoRecordIndex).EditHeight
            EditLeft = UndoArray(UndoRecordIndex).EditLeft
            EditTop = UndoArray(UndoRecordIndex).EditTop
            EditWidth = UndoArray(UndoRecordIndex).EditWidth
            EndPosition = UndoArray(UndoRecordIndex).EndPosition
            InsertPosition = UndoArray(UndoRecordIndex).InsertPosition
            RedoItems = RedoItems - 1
            If UndoItems < AcceptUndoTimes Then UndoItems = UndoItems + 1
        End If

        RedrawForm()
    End Sub

    ''' <summary>
    ''' Copies the whole wave and the view state into the next ring slot, overwriting the oldest
    ''' once all 11 slots the Mod reaches are in use, and clears the redo count because a new state
    ''' ends the redo chain.
    ''' </summary>
    Public Sub SaveToUndo()
        Dim i As Integer, RecordIndex As Integer

        RecordIndex = OperTimes Mod AcceptUndoTimes
        LastSaveIndex = RecordIndex
        ''SaveTo Undo 
        For i = 0 To DefaultPoints
            UndoArray(RecordIndex).WavePoints(i) = Pts(i)
        Next

        UndoArray(RecordIndex).EditHeight = EditHeight
        UndoArray(RecordIndex).EditLeft = EditLeft
        UndoArray(RecordIndex).EditTop = EditTop
        UndoArray(RecordIndex).EditWidth = EditWidth
        UndoArray(RecordIndex).EndPosition = EndPosition
        UndoArray(RecordIndex).InsertPosition = InsertPosition
        OperTimes = OperTimes + 1
        If UndoItems < AcceptUndoTimes Then UndoItems = UndoItems + 1
        RedoItems = 0
    End Sub

    ''' <summary>
    ''' Stretches the wave to fill both axes: values are scaled to ±DefaultVpp, then samples 0 to
    ''' EndPosition are resampled across the whole array and EndPosition moves to its last index.
    ''' Nothing happens when the wave ends at index 0.
    ''' </summary>
    Public Sub ExpandToFit()
        Dim i As Integer
        Dim MaxV As Double, MinV As Double, YRatio As Double, YMean As Double

        If EndPosition < 1 Then Exit Sub

        ' The range is taken over all of Pts, including samples past EndPosition.
        MaxV = Pts(0) : MinV = Pts(0)
        For i = 0 To UBound(Pts)
            If Pts(i) > MaxV Then
                MaxV = Pts(i)
            ElseIf Pts(i) < MinV Then
                MinV = Pts(i)
            End If
        Next
        ' Maps the middle of the range to 0 and stretches the range to ±DefaultVpp. Worked: min
        ' -100 and max 300 give YMean 100 and YRatio 2 * DefaultVpp / 400, so 300 becomes
        ' DefaultVpp and -100 becomes -DefaultVpp. A flat wave has no range and becomes 0.
        If MaxV > MinV Then YRatio = (DefaultVpp * 2) / (MaxV - MinV)
        YMean = (MaxV + MinV) / 2
        For i = 0 To UBound(Pts)
            Pts(i) = (Pts(i) - YMean) * YRatio
            If Pts(i) > DefaultVpp Then
                Pts(i) = DefaultVpp
            ElseIf Pts(i) < (-DefaultVpp) Then
                Pts(i) = (-DefaultVpp)
            End If
        Next
        ' Wave2MathSize resizes its ByRef argument to Pts.Length, so Pts keeps its size while the
        ' samples spread across it.
        Wave2MathSize(Pts, EndPosition + 1, Pts.Length)
        EndPosition = UBound(Pts)

        InsertPosition = EndPosition
        SaveToUndo()
        RedrawForm()
    End Sub

    ''' <summary>
    ''' Resamples the first SizeFrom samples of WPts into SizeTo samples and replaces WPts with the
    ''' result; a Nothing array or fewer than two source samples leave it unchanged.
    ''' </summary>
    Private Sub Wave2MathSize(ByRef WPts() As Double, ByVal SizeFrom As Integer, ByVal SizeTo As Integer)
        Dim AF As Integer, AT As Integer, TmpPts() As Double
        Dim XIndex As Double, Temp1 As Double, Temp2 As Double, Interp As Double, Interp2 As Double, k1 As Integer, k2 As Integer

        If (WPts Is Nothing) Or (SizeFrom <= 1) Then Exit Sub
        AT = SizeTo - 1 : AF = SizeFrom - 1

        ' Every slot starts as BlankPointValue so the stretch below can tell placed samples from
        ' gaps.
        ReDim TmpPts(AT)
        For k1 = 0 To UBound(TmpPts)
            TmpPts(k1) = BlankPointValue
        Next

        ' Stretching places source sample k at index k * XIndex, rounded by the Integer index
        ' conversion, and the last source sample at the last slot; the gaps are then filled by
        ' InterpolateY. Worked: 4 samples to 8 give XIndex 2, placing samples 0 to 2 at 0, 2 and 4
        ' and sample 3 at 7, then filling 1, 3, 5 and 6.
        If AF < AT Then
            XIndex = (AT + 1) / (AF + 1)
            For k1 = 0 To AF
                If k1 < AF Then
                    TmpPts(k1 * XIndex) = WPts(k1)
                Else
                    TmpPts(AT) = WPts(AF)
                End If
            Next

            ' A blank last slot is extrapolated from the last two placed samples, giving the gap
            ' fill below a right neighbour.
            If (TmpPts(UBound(TmpPts)) = BlankPointValue) Then
                k2 = UBound(TmpPts)
                Do While (TmpPts(k2) = BlankPointValue)
                    k2 -= 1
                Loop
                Temp2 = k2
                k2 = k2 - 1
                Do While (TmpPts(k2) = BlankPointValue)
                    k2 -= 1
                Loop
                Temp1 = k2
                Interp = TmpPts(Temp1) : Interp2 = TmpPts(Temp2)
                TmpPts(UBound(TmpPts)) = InterpolateY(Temp1, Interp, Temp2, Interp2, UBound(TmpPts))
            End If

            ' Each run of blanks is filled by interpolating between the sample before it and the
            ' first placed sample after it; scanning resumes after the run.
            k1 = 0
            Do While k1 <= UBound(TmpPts)
                If TmpPts(k1) = BlankPointValue Then
                    k2 = k1 : Temp1 = k1 - 1 : Interp = TmpPts(Temp1)
                    Do While ((k2 < UBound(TmpPts)) And (TmpPts(k2) = BlankPointValue))
                        k2 += 1
                    Loop

                    If (TmpPts(k2) <> BlankPointValue) Then
                        Temp2 = k2 : Interp2 = TmpPts(Temp2)
                    End If
                    k2 = k1
                    Do While (k2 <= UBound(TmpPts))
                        If TmpPts(k2) <> BlankPointValue Then
                            Exit Do
                        End If
                        TmpPts(k2) = InterpolateY(Temp1, Interp, Temp2, Interp2, k2)
                        k2 += 1
                    Loop
                    k1 = k2
                Else
                    k1 += 1
                End If
            Loop

        Else
            ' Shrinking keeps every XIndex-th sample through the same rounding. Worked: 8 samples
            ' to 4 give XIndex 2 and keep samples 0, 2, 4 and 6.
            XIndex = (AF + 1) / (AT + 1)
            For k1 = 0 To AT
                TmpPts(k1) = WPts(k1 * XIndex)
            Next
        End If
        ' WPts is redimensioned and filled from TmpPts, so the caller's array variable ends up
        ' with SizeTo elements.
        ReDim WPts(UBound(TmpPts))
        System.Array.Copy(TmpPts, WPts, TmpPts.Length)
    End Sub
#End Region

    ''' <summary>
    ''' Moves the cursor to sample X and recentres the window on X or Y when either lies outside it,
    ''' then clamps the window inside the sample range and ±DefaultVpp. Worked: a window from 0 to
    ''' 1000 and X 1500 give EditLeft 1000, centring X.
    ''' </summary>
    Public Sub GotoCursor(ByVal X As Long, ByVal Y As Double)

        If EditLeft > X Then EditLeft = X - EditWidth / 2
        If EditLeft + EditWidth < X Then EditLeft = X - EditWidth / 2
        If EditTop < Y Then EditTop = Y + EditHeight / 2
        If EditTop - EditHeight > Y Then EditTop = Y + EditHeight / 2
        If EditLeft < 0 Then EditLeft = 0
        If EditLeft + EditWidth > UBound(Pts) Then EditLeft = UBound(Pts) - EditWidth
        If EditTop > DefaultVpp Then EditTop = DefaultVpp
        If EditTop - EditHeight < -DefaultVpp Then EditTop = -DefaultVpp + EditHeight
        InsertPosition = X

        ' Unlike the zoom commands, this view change records no undo state.
        RedrawForm(True)
    End Sub

    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' A minimum size of 160 by 120 is applied once a resize ends.
        If Me.Width < 160 Then Me.Width = 160
        If Me.Height < 120 Then Me.Height = 120
    End Sub


    Private Sub Form1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' The pointer for the checked tool is loaded from the embedded cursor resources each time
        ' the pointer enters the form.
        If mdiMain.HandToolStripMenuItem.Checked Then
            Me.Cursor = New Cursor(New MemoryStream(My.Resources.Resource1.hmove))
        ElseIf (mdiMain.PenToolStripMenuItem.Checked) Or (mdiMain.LineToolStripMenuItem.Checked) Then
            Me.Cursor = New Cursor(New MemoryStream(My.Resources.Resource1.pencil))
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Sets the full view and allocates Pts with indexes 0 to DefaultPoints and one UndoRecord per
    ''' ring slot, so everything the drawing and undo code reads exists before InitializeComponent.
    ''' </summary>
    Public Sub New()
        EditHeight = 2 * (DefaultVpp)
        EditWidth = DefaultPoints
        EditTop = DefaultVpp
        EditLeft = 0
        EditXDiv = EditWidth / 10
        EditYDiv = EditHeight / 8
        ReDim Pts(DefaultPoints)
        For i As Integer = 0 To UBound(UndoArray)
            UndoArray(i) = New UndoRecord()
        Next
        ' RedrawForm disposes and replaces this Graphics on each redraw.
        g = Me.CreateGraphics()
        InitializeComponent()

    End Sub

    Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub
End Class
