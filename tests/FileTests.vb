''' <summary>Jobs 5 to 7: File > Open, Save as, and printing.</summary>
Public Class FileTests
    ''' <summary>
    ''' Each instance of the class gets its own new folder with a random name under the temp
    ''' directory, so the curve files and the rendered page written by these tests land apart from
    ''' other runs.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName

    ''' <summary>
    ''' Writes Text to Name inside Folder and returns the full path; WriteAllText replaces an
    ''' existing file, which is why the format-error test can reuse bad.csv for both of its
    ''' contents.
    ''' </summary>
    Private Function Curve(ByVal Name As String, ByVal Text As String) As String
        Dim Path = IO.Path.Combine(Folder, Name)
        IO.File.WriteAllText(Path, Text)
        Return Path
    End Function

    <Fact>
    Public Sub OpenCurveFileInNewWindowOrIntoActiveOne()
        StartWith("FGX-2000(single)")
        ' The header gives start 0, length 3 and a rate of 1 000 000, and then three values each
        ' end in a comma; the asserts expect points 5, -7, 9 with index 3 still 0, and EndPosition
        ' 2, the index of the last loaded point.
        Dim File = Curve("three.csv", "Start:,0," & vbCrLf & "Length:,3," & vbCrLf & "Sample Rate:,1000000," & vbCrLf & "5," & vbCrLf & "-7," & vbCrLf & "9," & vbCrLf)
        ' The click opens a modal file dialog, so it is posted rather than awaited, and ChooseFile
        ' and Reply then answer the dialogs it raises.
        Post(Sub() mdiMain.OpenToolStripMenuItem.PerformClick())
        ChooseFile(File)
        Reply(DialogResult.Yes)
        Run(Sub()
                Assert.Equal("three.csv", ActiveForm1.Text)
                Assert.Equal({5.0, -7, 9, 0}, ActiveForm1.Pts.Take(4))
                Assert.Equal(2, ActiveForm1.EndPosition)
                Assert.Equal(1000000.0, ActiveForm1.SampleRate)
                ' Puts the insertion point after the first point so the second open, answered No,
                ' has a known place to insert into.
                ActiveForm1.InsertPosition = 1
            End Sub)
        Post(Sub() mdiMain.OpenToolStripButton.PerformClick())
        ChooseFile(File)
        Reply(DialogResult.No)
        ' The three file points go in at index 1 of 5, -7, 9: 5, then 5, -7, 9, then the shifted
        ' -7, 9.
        Run(Sub() Assert.Equal({5.0, 5, -7, 9, -7, 9}, ActiveForm1.Pts.Take(6)))
    End Sub

    <Fact>
    Public Sub OpenWithoutLengthOrSampleRateIsFormatError()
        StartWith("FGX-2000(single)")
        ' Each content drops one required header, first Length and then Sample Rate, and both use
        ' bare LF line ends.
        For Each Content In {"Start:,0," & vbLf & "Sample Rate:,1000," & vbLf & "1,", "Start:,0," & vbLf & "Length:,1," & vbLf & "1,"}
            Post(Sub() mdiMain.OpenToolStripMenuItem.PerformClick())
            ChooseFile(Curve("bad.csv", Content))
            ' Each bad file must raise the format error message, and dismissing it must leave no
            ' new window.
            Assert.Contains("File format error!", Reply(DialogResult.OK))
        Next
        ' Only the window from StartWith is left after both failed opens.
        Run(Sub() Assert.Equal(1, mdiMain.MdiChildren.Length))
    End Sub

    <Fact>
    Public Sub PrintPutsActiveWaveformOnPdfPrinterAfterPreviewAndPageSetup()
        StartWith("AFG3000(single)")
        Post(Sub() mdiMain.PrintSetupToolStripMenuItem.PerformClick())
        Dim Setup = Dialog("Page Setup")
        ' Accepting Page Setup must switch the main form to landscape, which the WaitFor after it
        ' polls for.
        Run(Sub() Setup.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
        WaitFor(Function() mdiMain.PageLandscape)
        ' The whole bitmap, 1000 wide in 1/100 inch, ends left of the landscape page's right edge.
        Using Page As New Bitmap(Printed())
            ' Scans the columns from the left and keeps the last one that holds any pixel whose
            ' red value is below 250, which is the right edge of the ink.
            Dim Right = Enumerable.Range(0, Page.Width).Last(Function(x) Enumerable.Range(0, Page.Height).Any(Function(y) Page.GetPixel(x, y).R < 250))
            ' The ink must end between 80 and 90 percent of the page width; on a page 220 pixels
            ' wide that is column 176 to 198.
            Assert.InRange(Right, Page.Width * 0.8, Page.Width * 0.9)
        End Using
        ' A preview after a print shows the page, and a print after a preview still reaches the printer.
        Post(Sub() mdiMain.PrintPreviewToolStripMenuItem.PerformClick())
        Dim Preview = Dialog("PrintPreviewDialog")
        Run(Sub()
                Dim Control = CType(Preview, PrintPreviewDialog).PrintPreviewControl
                Using Shown As New Bitmap(Control.Width, Control.Height)
                    Control.DrawToBitmap(Shown, New Rectangle(0, 0, Shown.Width, Shown.Height))
                    ' The flat index i walks the bitmap row by row, x = i Mod width and y = i \
                    ' width, and Any stops at the first pure white pixel.
                    Assert.True(Enumerable.Range(0, Shown.Width * Shown.Height).Any(Function(i) Shown.GetPixel(i Mod Shown.Width, i \ Shown.Width).ToArgb() = Color.White.ToArgb()), "no page in the preview")
                End Using
                Preview.Close()
            End Sub)
        ' The preview must be closed before Printed opens the print dialog.
        WaitFor(Function() Closed(Preview))
        ' Printing again after the preview is checked by Printed's own assert that a new PDF
        ' appears.
        Printed()
    End Sub

    ''' <summary>Prints from File > Print and returns the printed page, rendered from the PDF that the printer wrote.</summary>
    Private Function Printed() As String
        ' CreateDirectory also returns the folder when it already exists, so it works on a first
        ' print and on later ones.
        Dim Pdfs = IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        ' Only PDFs written after this moment count; the one-second margin keeps a file written at
        ' once from being missed for timestamp resolution.
        Dim Before = Date.Now.AddSeconds(-1)
        Post(Sub() mdiMain.PrintToolStripButton.PerformClick())
        Dim Print = Dialog("DialogForm")
        Run(Sub() Print.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
        Dim Deadline = Date.Now.AddSeconds(60)
        ' Polls every half second, for up to 60 seconds, until a PDF newer than Before shows up.
        Do Until Pdfs.GetFiles("*.pdf").Any(Function(f) f.LastWriteTime > Before) Or Date.Now > Deadline
            Threading.Thread.Sleep(500)
        Loop
        Dim Pdf = Pdfs.GetFiles("*.pdf").FirstOrDefault(Function(f) f.LastWriteTime > Before)
        Assert.True(Pdf IsNot Nothing, "no PDF printed")
        Dim Png = IO.Path.Combine(Folder, "page")
        ' pdftoppm renders the first page at 20 dpi into one PNG; the output prefix has no
        ' extension because -singlefile adds .png, which is what the return value appends.
        Process.Start("pdftoppm", "-r 20 -png -singlefile """ & Pdf.FullName & """ """ & Png & """").WaitForExit()
        Return Png & ".png"
    End Function

    <Fact>
    Public Sub SaveAsWritesWholeWaveOrSelectionThatOpensBack()
        Dim W = StartWith("FGX-2000(single)")
        Run(Sub()
                W.InsertPosition = 0
                ' Pastes four points at index 0; the file expected below still holds five points,
                ' ending in 0.
                W.PasteWave({1.0, 2, 3, 4}, True)
            End Sub)
        Post(Sub() mdiMain.SaveToolStripButton.PerformClick())
        Dim Whole = IO.Path.Combine(Folder, "whole.csv")
        ChooseFile(Whole)
        Assert.Contains("The wave is saved to", Reply(DialogResult.OK))
        ' Saving the whole wave writes the header and then all five points, each followed by a
        ' comma.
        Assert.Equal({"Start:,0,", "Length:,5,", "Sample Rate:,20000000,", "1,", "2,", "3,", "4,", "0,"}, IO.File.ReadAllLines(Whole))
        Run(Sub()
                ' After the save the window takes the saved file's name.
                Assert.Equal("whole.csv", W.Text)
                ' Selects points 1 to 2, the values 2 and 3, so Save as writes only them.
                W.SelectStartX = 1 : W.SelectEndX = 2
            End Sub)
        Post(Sub() mdiMain.SaveAsToolStripMenuItem.PerformClick())
        Dim Part = IO.Path.Combine(Folder, "part.csv")
        ChooseFile(Part)
        Assert.Contains("length:2", Reply(DialogResult.OK))
        ' Skip(1) drops the Start line and the filter drops Sample Rate, leaving the length and
        ' the two selected values.
        Assert.Equal({"Length:,2,", "2,", "3,"}, IO.File.ReadAllLines(Part).Skip(1).Where(Function(l) Not l.StartsWith("Sample")))
    End Sub
End Class
