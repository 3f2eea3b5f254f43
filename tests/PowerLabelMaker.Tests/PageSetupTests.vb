''' <summary>
''' Page Template Setup, its printer dialog, and printing to the CUPS "PDF" queue, whose PDFs
''' land in /root/PDF.
''' </summary>
Public Class PageSetupTests
    ''' <summary>
    ''' Every print here goes to the "PDF" printer queue, which writes each job as a new file in
    ''' this folder. PrintedPdf finds a job's file by comparing the folder's listing before and
    ''' after printing.
    ''' </summary>
    Private Const PdfFolder As String = "/root/PDF"

    ''' <summary>
    ''' A page template on landscape Letter paper of the PDF printer.
    ''' </summary>
    Private Function LetterTemplate() As DocumentClass
        ' A fresh document picks its paper from its own printer's list of sizes. PaperSizes is
        ' indexed with the position GetPaperSizeIndex returns for "850,1100". Sizes are in
        ' hundredths of an inch, so the tests below expect PaperSize.Height to be 1100.
        Dim TempDocument As New DocumentClass
        TempDocument.PageSettings.PaperSize = TempDocument.PrinterSettings.PaperSizes(General.GetPaperSizeIndex(TempDocument.PrinterSettings, Nothing, "850,1100"))
        TempDocument.PageSettings.Landscape = True
        Return TempDocument
    End Function

    ''' <summary>
    ''' Runs TempAction, which prints, and gives back the PDF the queue writes for it.
    ''' </summary>
    Private Function PrintedPdf(ByVal TempAction As Action) As String
        ' The folder listing is taken before TempAction runs, so older PDFs in the folder never
        ' count as the result.
        IO.Directory.CreateDirectory(PdfFolder)
        Dim TempOld() As String = IO.Directory.GetFiles(PdfFolder)
        TempAction()
        ' Polls up to 40 times at 500 ms, which waits about 20 seconds in all. If no new file
        ' shows up by then, the function returns an empty string, and the caller's later file read
        ' fails.
        For TempTry As Integer = 1 To 40
            Threading.Thread.Sleep(500)
            Dim TempNew() As String = IO.Directory.GetFiles(PdfFolder).Except(TempOld).ToArray
            If TempNew.Length > 0 Then
                ' The file can appear before the queue has finished writing it, so the extra
                ' second lets the PDF be complete before it is read.
                Threading.Thread.Sleep(1000)
                Return TempNew(0)
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The first dialog run adds a page and confirms it with OK. The second run edits a column
    ''' count and deletes the page, then cancels. After the cancel, the single stored template must
    ''' still be the first one, unchanged.
    ''' </summary>
    <Fact>
    Public Sub TemplateEditIsStoredAndCancelDropsIt()
        Dim TempMain As fMain = StartMain()
        Answer(Sub() TempMain.bPagesSetup.PerformClick(), Sub(TempForm)
                                                              Dim TempSetup As fPageSetup = TempForm
                                                              TempSetup.mAddPage.PerformClick()
                                                              TempSetup.numColumns.Value = 3
                                                              TempSetup.numRows.Value = 8
                                                              TempSetup.numColumnSpacing.Value = 20
                                                              TempSetup.numMarginLeft.Value = 50
                                                              TempSetup.OK_Button.PerformClick()
                                                          End Sub)
        ' The template button's text is the printer name, a line break, then "columns x rows".
        Assert.Equal("PDF" & vbCrLf & "3 x 8", TempMain.flowDocumentTemplates.Controls(0).Text)
        ' The left margin is 50 hundredths of an inch, and ColumnSpacing is stored on the template
        ' itself.
        Assert.Equal(50, Prg.DocumentTemplates(0).PageSettings.Margins.Left)
        Assert.Equal(20, Prg.DocumentTemplates(0).ColumnSpacing)
        Assert.Equal(8, CType(GetPrivate(TempMain, "TempCurrentPage"), PageClass).Rows)

        Answer(Sub() TempMain.bPagesSetup.PerformClick(), Sub(TempForm)
                                                              Dim TempSetup As fPageSetup = TempForm
                                                              TempSetup.numColumns.Value = 5
                                                              TempSetup.mDeletePage.PerformClick()
                                                              TempSetup.Cancel_Button.PerformClick()
                                                          End Sub)
        Assert.Equal(3, Prg.DocumentTemplates.Single.Columns)
    End Sub

    <Fact>
    Public Sub PrinterChoicesGoIntoTheDocument()
        StartMain()
        ' This is the project's default form instance. The document to edit is assigned before
        ' ShowDialog, so that OK writes the choices into it.
        Dim TempSettings As fPrintSettings = Global.Power_Label_Maker.My.MyProject.Forms.fPrintSettings
        Dim TempDocument As New DocumentClass
        Dim TempInfo As String = ""
        TempSettings.TempCurrentDocument = TempDocument
        Answer(Sub() TempSettings.ShowDialog(), Sub(TempForm)
                                                    TempSettings.comboPageFormats.SelectedItem = "ANSI A (8.5"" x 11"")"
                                                    TempSettings.comboResolutions.SelectedItem = "600 x 600"
                                                    TempSettings.radioHorizontal.Checked = True
                                                    TempSettings.checkColor.Checked = False
                                                    ' tInfos is read while the dialog is still open,
                                                    ' before OK closes it.
                                                    TempInfo = TempSettings.tInfos.Text
                                                    TempSettings.OK_Button.PerformClick()
                                                End Sub)
        Assert.StartsWith("Port: cups-pdf:/", TempInfo)
        Assert.Equal("PDF", TempDocument.PageSettings.PrinterSettings.PrinterName)
        Assert.Equal(1100, TempDocument.PageSettings.PaperSize.Height)
        Assert.Equal(600, TempDocument.PageSettings.PrinterResolution.X)
        Assert.True(TempDocument.PageSettings.Landscape)
        ' Or joins the two flags, so the assertion passes only if both the document's own colour
        ' flag and the page settings' colour flag are off.
        Assert.False(TempDocument.PrintInColor Or TempDocument.PageSettings.Color)
    End Sub

    ''' <summary>
    ''' Black labels of a 3 x 9 landscape template with unequal margins fill the turned paper
    ''' less its margins: 0.50" from the left, 1.50" from the top, 9.90" x 6.60", seen in the PDF
    ''' at 50 dots an inch.
    ''' </summary>
    <Fact>
    Public Sub PrintedPageArrivesAsPdf()
        Dim TempMain As fMain = StartMain()
        Dim TempTemplate As DocumentClass = LetterTemplate()
        Dim TempLabel As New LabelClass
        TempTemplate.Columns = 3
        TempTemplate.Rows = 9
        ' The margins are left 50, right 60, top 150 and bottom 40, in hundredths of an inch. On
        ' turned Letter paper (11 x 8.5 inches) this leaves 11 − 0.5 − 0.6 = 9.9 inches by 8.5 −
        ' 1.5 − 0.4 = 6.6 inches.
        TempTemplate.PageSettings.Margins = New Printing.Margins(50, 60, 150, 40)
        Prg.DocumentTemplates.Add(TempTemplate)
        TempLabel.Background.Gradient.StartColor = Color.Black
        TempLabel.Background.Gradient.EndColor = Color.Black
        Prg.LabelTemplates.Add(TempLabel)
        CallPrivate(TempMain, "ShowDocumentTemplates")
        CallPrivate(TempMain, "ShowLabelTemplates")
        ' The handlers are called with reflection in the same order a user would use them: show
        ' both lists, pick the page template, switch to Fill, then click the page preview.
        CallPrivate(TempMain, "bPageTemplate_Click", TempMain.flowDocumentTemplates.Controls(0), EventArgs.Empty)
        TempMain.comboMode.SelectedItem = "Fill"
        CallPrivate(TempMain, "picPage_MouseDown", TempMain.picPage, New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
        Dim TempFile As String = PrintedPdf(Sub() TempMain.mPrint.PerformClick())
        ' 792 x 612 points is 11 x 8.5 inches at 72 points an inch, so the page arrives turned.
        Assert.Contains("/MediaBox [0 0 792 612]", IO.File.ReadAllText(TempFile))

        ' At 50 dots an inch the page becomes a 550 x 425 pixel image.
        Process.Start("pdftoppm", "-r 50 -png -singlefile " & TempFile & " " & TestFolder & "printed").WaitForExit()
        Dim TempBitmap As New Bitmap(TestFolder & "printed.png")
        Dim TempInk As New List(Of Point)
        For TempX As Integer = 0 To TempBitmap.Width - 1
            For TempY As Integer = 0 To TempBitmap.Height - 1
                ' A pixel counts as ink when its red channel is below 128, which picks out the
                ' black labels on white paper.
                If TempBitmap.GetPixel(TempX, TempY).R < 128 Then TempInk.Add(New Point(TempX, TempY))
            Next
        Next
        ' At 50 dots an inch, the left margin of 0.5 inch is about x = 25 and the top margin of
        ' 1.5 inches is about y = 75.
        Assert.InRange(TempInk.Min(Function(TempPoint) TempPoint.X), 24, 26)
        Assert.InRange(TempInk.Min(Function(TempPoint) TempPoint.Y), 74, 76)
        ' The right edge is 25 + 9.9 × 50 = 520 and the bottom is 75 + 6.6 × 50 = 405. The ranges
        ' allow for one pixel of rounding.
        Assert.InRange(TempInk.Max(Function(TempPoint) TempPoint.X), 518, 521)
        Assert.InRange(TempInk.Max(Function(TempPoint) TempPoint.Y), 403, 406)
    End Sub

    ''' <summary>
    ''' The words of the sheet and their places in points, as pdftotext sees them: the top mark
    ''' "0.10" ends 1.50 inch in from the left edge, the title sits in the middle of the paper.
    ''' </summary>
    <Fact>
    Public Sub CalibrationSheetMeasuresFromThePaperEdges()
        Dim TempMain As fMain = StartMain()
        Dim TempFile As String = ""
        Prg.DocumentTemplates.Add(LetterTemplate)
        Answer(Sub() TempMain.bPagesSetup.PerformClick(), Sub(TempForm)
                                                              ' The calibration sheet is printed while the setup
                                                              ' dialog is still open. The dialog is only cancelled
                                                              ' after the PDF has arrived.
                                                              TempFile = PrintedPdf(Sub() CType(TempForm, fPageSetup).bCalibration.PerformClick())
                                                              CType(TempForm, fPageSetup).Cancel_Button.PerformClick()
                                                          End Sub)
        Dim TempInfo As New ProcessStartInfo("pdftotext", "-bbox " & TempFile & " -")
        TempInfo.UseShellExecute = False
        TempInfo.RedirectStandardOutput = True
        Dim TempWords As String = Process.Start(TempInfo).StandardOutput.ReadToEnd
        ' pdftotext -bbox gives word boxes in points measured from the top left of the page. Here
        ' "0.10" must have its xMin between 106 and 109, near 1.5 × 72 = 108.
        Assert.Matches("xMin=""10[6-9]\.\d+"" yMin=""[3-5]\.[^>]*>0\.10<", TempWords)
        ' yMin from 300 to 319 points brackets half of the 612-point page height, which is 306.
        Assert.Matches("yMin=""3[01]\d\.[^>]*>Calibration<", TempWords)
    End Sub

    <Fact>
    Public Sub SavedTemplateKeepsPaperAndResolution()
        Dim TempMain As fMain = StartMain()
        Dim TempFile As String = TestFolder & "pages.PLM2"
        Dim TempTemplate As DocumentClass = LetterTemplate()
        ' Index 2 of the PDF printer's resolution list is the one this test expects to read back
        ' as 600 dots an inch in X after reloading.
        TempTemplate.PageSettings.PrinterResolution = TempTemplate.PrinterSettings.PrinterResolutions(2)
        Prg.DocumentTemplates.Add(TempTemplate)
        ' Save shows a message box, which is answered with OK so the call can return.
        AnswerMessage(Sub() CallPrivate(TempMain, "Save", TempFile), DialogResult.OK)

        ' A fresh main window is started, so the template can only come back through LoadFile.
        ' Single then also checks that exactly one template was read back.
        TempMain = StartMain()
        CallPrivate(TempMain, "LoadFile", TempFile)
        Assert.Equal(1100, Prg.DocumentTemplates.Single.PageSettings.PaperSize.Height)
        Assert.Equal(600, Prg.DocumentTemplates.Single.PageSettings.PrinterResolution.X)
    End Sub
End Class
