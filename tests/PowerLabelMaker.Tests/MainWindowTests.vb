''' <summary>
''' The jobs of the main window, each through fMain's own handlers.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets a fresh main window from the
    ''' constructor.
    ''' </summary>
    Private TempMain As fMain

    Public Sub New()
        TempMain = StartMain()
    End Sub

    Private Function CurrentPage() As PageClass
        ' TempCurrentPage is private to fMain and is read through GetPrivate.
        Return GetPrivate(TempMain, "TempCurrentPage")
    End Function

    ''' <summary>
    ''' The middle of label "column,row" on picPage, as the mouse handlers see it: a 5-pixel inset
    ''' and the document's grid.
    ''' </summary>
    Private Function LabelPoint(ByVal TempColumn As Integer, ByVal TempRow As Integer) As MouseEventArgs
        ' Example: a 410-pixel-wide page with 4 columns gives columns 100 wide, so the middle of
        ' column 2 is at 5 + 1.5 × 100 = 155.
        Dim TempWidth As Single = (TempMain.picPage.Width - 10) / CurrentPage.Columns
        Dim TempHeight As Single = (TempMain.picPage.Height - 10) / CurrentPage.Rows
        ' Columns and rows are counted from 1.
        Return New MouseEventArgs(MouseButtons.Left, 1, 5 + (TempColumn - 0.5) * TempWidth, 5 + (TempRow - 0.5) * TempHeight, 0)
    End Function

    Private Sub Mouse(ByVal TempEvent As String, ByVal TempMode As String, ByVal TempColumn As Integer, ByVal TempRow As Integer)
        ' The mode is set first because the page handlers act according to comboMode.
        TempMain.comboMode.SelectedItem = TempMode
        CallPrivate(TempMain, "picPage_" & TempEvent, TempMain.picPage, LabelPoint(TempColumn, TempRow))
    End Sub

    ''' <summary>
    ''' A label template with an input text on each side and a barcode, shown as the only thumbnail.
    ''' </summary>
    Private Function AddTemplate() As LabelClass
        Dim TempLabel As New LabelClass
        Dim TempLeft As New InputTextClass
        Dim TempRight As New InputTextClass
        ' The two input texts sit 50 on either side of the label's middle and the barcode lower
        ' down, so a click can reach each of them.
        TempLeft.Position = New Point(150, 110)
        TempRight.Position = New Point(250, 110)
        TempLabel.Shapes.Add(TempLeft)
        TempLabel.Shapes.Add(TempRight)
        TempLabel.InputTexts.Add(TempLeft)
        TempLabel.InputTexts.Add(TempRight)
        ' Shapes counts from 1, so the barcode is Shapes(3).
        TempLabel.Shapes.Add(New UPCClass)
        TempLabel.Shapes(3).Position = New Point(200, 200)
        Prg.LabelTemplates.Add(TempLabel)
        ' ShowLabelTemplates rebuilds the thumbnails from Prg.LabelTemplates.
        CallPrivate(TempMain, "ShowLabelTemplates")
        Return TempLabel
    End Function

    Private Sub SaveFile(ByVal TempFile As String)
        ' The private Save is called directly and must answer with "Saved.".
        Assert.Equal("Saved.", AnswerMessage(Sub() CallPrivate(TempMain, "Save", TempFile), DialogResult.OK))
    End Sub

    <Fact>
    Public Sub StartDrawsAnEmptyPageAndOpensTheRecentFile()
        Dim TempFile As String = TestFolder & "recent.PLM2"
        ' The default page has 48 labels, 4 columns by 12 rows.
        Assert.Equal(48, CurrentPage.Labels.Count)
        Assert.Equal(TempMain.picPage.Width, TempMain.picPage.Image.Width)
        ' Starting the program clears FirstRun.
        Assert.False(Prg.FirstRun)
        SaveFile(TempFile)

        ' A settings entry naming the saved file makes the restarted window open it and show its
        ' path in the title.
        TempMain = StartMain("[RecentFile]", TempFile)
        Assert.Equal("Power Label Maker 2 - " & TempFile, TempMain.Text)
    End Sub

    <Fact>
    Public Sub ExitAsksAboutChangesAndSavesTheSettings()
        CurrentPage.Modified = True
        TempMain.striptUpcStart.Text = "777"
        ' With unsaved changes Exit asks first, and No keeps the window open.
        Assert.Contains("Document", AnswerMessage(Sub() TempMain.mExit.PerformClick(), DialogResult.No))
        Assert.False(TempMain.IsDisposed)

        ' Yes closes it, and the settings file holds the typed UPC start.
        AnswerMessage(Sub() TempMain.mExit.PerformClick(), DialogResult.Yes)
        Assert.True(TempMain.IsDisposed)
        Assert.Contains("777", IO.File.ReadAllText(Application.StartupPath & "/PLM2 Settings.txt"))
    End Sub

    <Fact>
    Public Sub NewErasesWhatIsChosen()
        AddTemplate()
        Prg.DocumentTemplates.Add(New DocumentClass)
        ' With chNewLabels checked, New empties the label templates and their thumbnails, but the
        ' document template stays.
        Answer(Sub() TempMain.mNew.PerformClick(), Sub(TempForm As fNewOptions)
                                                      TempForm.chNewLabels.Checked = True
                                                      TempForm.OK_Button.PerformClick()
                                                  End Sub)
        Assert.Equal(0, Prg.LabelTemplates.Count)
        Assert.Equal(0, TempMain.flowLabelTemplates.Controls.Count)
        Assert.Equal(1, Prg.DocumentTemplates.Count)
    End Sub

    ''' <summary>
    ''' Save is reached only from here: the program keeps it behind the trial message.
    ''' </summary>
    <Fact>
    Public Sub SavedFileOpensAgainAndSaveKeepsTheTrialMessage()
        Dim TempFile As String = TestFolder & "saved.PLM2"
        ' The menu items Save and Save As only show the trial message.
        Assert.Contains("only available in the full version", AnswerMessage(Sub() TempMain.mSave.PerformClick(), DialogResult.OK))
        Assert.Contains("only available in the full version", AnswerMessage(Sub() TempMain.mSaveAs.PerformClick(), DialogResult.OK))
        AddTemplate()
        Prg.DocumentTemplates.Add(New DocumentClass)
        ' The document template's 3 columns and the label painted at 2,2 both come back after the
        ' reopen below.
        Prg.DocumentTemplates(0).Columns = 3
        Mouse("MouseDown", "Paint", 2, 2)
        SaveFile(TempFile)

        TempMain = StartMain()
        ' A fresh window opens the file through the open dialog.
        Answer(Sub() TempMain.mFileOpen.PerformClick(), Sub(TempForm) TypeAndConfirm(TempForm, TempFile))
        Assert.Equal("Power Label Maker 2 - " & TempFile, TempMain.Text)
        ' OpenPath keeps the folder of the opened file, without the trailing slash.
        Assert.Equal(TestFolder.TrimEnd("/"), Prg.OpenPath)
        Assert.Equal(3, Prg.LabelTemplates(0).Shapes.Count)
        Assert.Equal(3, CurrentPage.Columns)
        Assert.Equal(3, CurrentPage.Labels("2,2").Shapes.Count)
    End Sub

    ''' <summary>
    ''' Export writes the templates to a file; Import appends them to the list.
    ''' </summary>
    <Fact>
    Public Sub ExportedTemplatesImportAppended()
        Dim TempFile As String = TestFolder & "exported.PLMT"
        AddTemplate()
        ' Deleting the file first means the save dialog finds no earlier export.
        IO.File.Delete(TempFile)
        Answer(Sub() TempMain.mExportTemplates.PerformClick(), Sub(TempForm) TypeAndConfirm(TempForm, TempFile))
        ' Import appends the exported template rather than replacing the list, so there are two.
        Answer(Sub() TempMain.mImportTemplates.PerformClick(), Sub(TempForm) TypeAndConfirm(TempForm, TempFile))
        Assert.Equal(2, Prg.LabelTemplates.Count)
        Assert.Equal(2, TempMain.flowLabelTemplates.Controls.Count)
        Assert.Equal(TestFolder.TrimEnd("/"), Prg.OpenPath)
    End Sub

    <Fact>
    Public Sub ThumbnailPicksThePaintTemplate()
        AddTemplate()
        Dim TempSecond As LabelClass = AddTemplate()
        Dim TempPic As PictureBox = TempMain.flowLabelTemplates.Controls(1)
        ' Clicking the second thumbnail makes its template the paint template and marks the
        ' thumbnail with a 3D border.
        CallPrivate(TempMain, "picLabelTemplate_Click", TempPic, EventArgs.Empty)
        Assert.Same(TempSecond, GetPrivate(TempMain, "TempCurrentLabelTemplate"))
        Assert.Equal(BorderStyle.Fixed3D, TempPic.BorderStyle)
    End Sub

    <Fact>
    Public Sub PageTemplateButtonAppliesItsGrid()
        Dim TempTemplate As New DocumentClass
        TempTemplate.Columns = 3
        TempTemplate.Rows = 8
        Prg.DocumentTemplates.Add(TempTemplate)
        CallPrivate(TempMain, "ShowDocumentTemplates")
        Dim TempButton As Button = TempMain.flowDocumentTemplates.Controls(0)
        ' The button text is the printer name, a line break, then columns x rows.
        Assert.Equal(TempTemplate.PrinterSettings.PrinterName & vbCrLf & "3 x 8", TempButton.Text)

        ' Clicking the button gives the current page that grid and shows the page.
        TempButton.PerformClick()
        Assert.Equal(3, CurrentPage.Columns)
        Assert.Equal(8, CurrentPage.Rows)
        Assert.True(TempMain.picPage.Visible)
    End Sub

    ''' <summary>
    ''' A click picks the nearest input; arrows move within the label and on to the next label;
    ''' Space goes to the next input; Enter edits an input text in fEditData, where a quick-list
    ''' pick goes in unless other text is typed.
    ''' </summary>
    <Fact>
    Public Sub EditModeMovesBetweenInputsAndEditsThem()
        ' Before a label is clicked the keys are not taken.
        Assert.False(CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Right))
        AddTemplate()
        ' Fill puts the template in every label. An Edit click on label 1,1 then picks its first
        ' input text.
        Mouse("MouseDown", "Fill", 1, 1)
        Mouse("MouseDown", "Edit", 1, 1)
        Dim TempFirst As LabelClass = CurrentPage.Labels("1,1")
        Assert.Same(TempFirst.InputTexts(0), Prg.CurrentInput)

        ' Right moves to the next input in the label. From the last input it moves on to the first
        ' input of the next label, 2,1.
        CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Right)
        Assert.Same(TempFirst.InputTexts(1), Prg.CurrentInput)
        CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Right)
        Assert.Same(CurrentPage.Labels("2,1").InputTexts(0), Prg.CurrentInput)
        ' Mono clicks the focused button when Space is let go, though ProcessCmdKey took the key.
        Dim TempDialogs As Integer = 0
        ' Clicking the page gives it focus, so the key-up below goes to the focused control.
        CallPrivate(TempMain, "picPage_Click", TempMain.picPage, EventArgs.Empty)
        Answer(Sub()
                   CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Space)
                   CallPrivate(TempMain.ActiveControl, "OnKeyUp", New KeyEventArgs(Keys.Space))
               End Sub, Sub(TempForm)
                            TempDialogs += 1
                            TempForm.Close()
                        End Sub)
        ' No dialog opened, and Space moved on to the second input of 2,1.
        Assert.Equal(0, TempDialogs)
        Assert.Same(CurrentPage.Labels("2,1").InputTexts(1), Prg.CurrentInput)

        ' Enter on an input text opens fEditData; the typed text is stored and the label is marked
        ' modified.
        Answer(Sub() CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Enter), Sub(TempForm As fEditData)
                                                                                          TempForm.tEnterText.Text = "Lot 7"
                                                                                          TempForm.OK_Button.PerformClick()
                                                                                      End Sub)
        Assert.Equal("Lot 7", Prg.CurrentInput.Value)
        Assert.True(CurrentPage.Labels("2,1").Modified)
        ' The text went into the quick list, which can be cleared.
        Dim TempEdit As fEditData = Global.Power_Label_Maker.My.MyProject.Forms.fEditData
        Assert.Contains("Lot 7", TempEdit.ListBox1.Items.Cast(Of String))
        ' Left goes back to the first input. Picking the quick-list entry without typing new text
        ' stores "Lot 7".
        CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Left)
        Answer(Sub() CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Enter), Sub(TempForm As fEditData)
                                                                                          TempForm.ListBox1.SelectedIndex = 0
                                                                                          TempForm.OK_Button.PerformClick()
                                                                                      End Sub)
        Assert.Equal("Lot 7", Prg.CurrentInput.Value)
        ' Typed text wins over the list, and the quick list keeps the newest entry first.
        Answer(Sub() CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Enter), Sub(TempForm As fEditData)
                                                                                          TempForm.tEnterText.Text = "Box 9"
                                                                                          TempForm.OK_Button.PerformClick()
                                                                                      End Sub)
        Assert.Equal("Box 9", Prg.CurrentInput.Value)
        Assert.Equal({"Box 9", "Lot 7"}, TempEdit.ListBox1.Items.Cast(Of String))
        ' Clearing the list asks first, and Yes empties it.
        AnswerMessage(Sub() TempEdit.ClearQuickListToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Assert.Equal(0, TempEdit.ListBox1.Items.Count)

        ' A new document leaves no input of the old page to edit.
        Answer(Sub() TempMain.mNew.PerformClick(), Sub(TempForm As fNewOptions) TempForm.OK_Button.PerformClick())
        ' After New no input is current, so Enter is not taken.
        Assert.Null(Prg.CurrentInput)
        Assert.False(CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Enter))
    End Sub

    ''' <summary>
    ''' A barcode takes only numbers other than 0 in its input box.
    ''' </summary>
    <Fact>
    Public Sub BarcodeValueMustBeANumberOtherThanZero()
        AddTemplate()
        Mouse("MouseDown", "Fill", 1, 1)
        Dim TempUPC As Object = CurrentPage.Labels("1,1").Shapes(3)
        TempMain.comboMode.SelectedItem = "Edit"
        ' x is the middle of column 1, and y is 0.9 of the first row's height. That is near the
        ' barcode at 200 of the label's 220 units of height, so the barcode is picked.
        CallPrivate(TempMain, "picPage_MouseDown", TempMain.picPage, New MouseEventArgs(MouseButtons.Left, 1, 5 + (TempMain.picPage.Width - 10) / 8, 5 + (TempMain.picPage.Height - 10) / 12 * 0.9, 0))
        Assert.Same(TempUPC, Prg.CurrentInput)
        For Each TempText As String In {"00123", "12a", "0"}
            ' Each value goes through the input box. The letters and the zero are refused, and
            ' 00123 is kept as 123.
            Answer(Sub() CallPrivate(TempMain, "ProcessCmdKey", New Message, Keys.Enter), Sub(TempForm) TypeAndConfirm(TempForm, TempText))
        Next
        Assert.Equal("123", TempUPC.Value)
    End Sub

    <Fact>
    Public Sub PaintDragCopiesTheTemplate()
        Dim TempTemplate As LabelClass = AddTemplate()
        ' Pressing on 1,1 and moving onto 2,1 paints both labels, each with its own copy of the
        ' template, while 3,1 is left alone.
        Mouse("MouseDown", "Paint", 1, 1)
        Mouse("MouseMove", "Paint", 2, 1)
        Assert.Equal(3, CurrentPage.Labels("1,1").Shapes.Count)
        Assert.Equal(3, CurrentPage.Labels("2,1").Shapes.Count)
        Assert.NotSame(TempTemplate, CurrentPage.Labels("2,1"))
        Assert.Equal(0, CurrentPage.Labels("3,1").Shapes.Count)
    End Sub

    ''' <summary>
    ''' With modified labels Fill asks: No keeps them, Cancel fills nothing.
    ''' </summary>
    <Fact>
    Public Sub FillAsksBeforeOverwritingModifiedLabels()
        AddTemplate()
        ' The last label, 4,12, is marked modified.
        CurrentPage.Labels("4,12").Modified = True
        ' Cancel stops the fill, so label 1,1 stays empty.
        Assert.Contains("overwrite", AnswerMessage(Sub() Mouse("MouseDown", "Fill", 1, 1), DialogResult.Cancel))
        Assert.Equal(0, CurrentPage.Labels("1,1").Shapes.Count)

        ' No fills the other labels but leaves the modified one as it was.
        AnswerMessage(Sub() Mouse("MouseDown", "Fill", 1, 1), DialogResult.No)
        Assert.Equal(3, CurrentPage.Labels("1,1").Shapes.Count)
        Assert.Equal(0, CurrentPage.Labels("4,12").Shapes.Count)
    End Sub

    <Fact>
    Public Sub ToggleDragHidesLabels()
        Mouse("MouseDown", "Toggle", 1, 1)
        ' Pressing on 1,1 and dragging to 1,2 hides both labels, while 1,3 stays visible.
        Mouse("MouseMove", "Toggle", 1, 2)
        Assert.False(CurrentPage.Labels("1,1").Visible)
        Assert.False(CurrentPage.Labels("1,2").Visible)
        Assert.True(CurrentPage.Labels("1,3").Visible)
    End Sub

    <Fact>
    Public Sub AddToTemplatesCopiesThePageLabel()
        AddTemplate()
        ' Paint fills 1,1 first. The Add to Templates click then copies it as a new template with
        ' its three shapes and a second thumbnail.
        Mouse("MouseDown", "Paint", 1, 1)
        Mouse("MouseDown", "Add to Templates", 1, 1)
        Assert.Equal(2, Prg.LabelTemplates.Count)
        Assert.Equal(3, Prg.LabelTemplates(1).Shapes.Count)
        Assert.Equal(2, TempMain.flowLabelTemplates.Controls.Count)
    End Sub

    ''' <summary>
    ''' A typed zoom is clamped to 0.25 to 5 and scales the page's first width, turned on a
    ''' landscape page.
    ''' </summary>
    <Fact>
    Public Sub TypedZoomIsClamped()
        Dim TempWidth As Integer = TempMain.picPage.Width
        TempMain.comboZoom.Text = "7"
        ' Enter in the box applies the typed zoom: 7 is lowered to 5, and the page becomes 5 times
        ' its first width.
        CallPrivate(TempMain, "comboZoom_KeyPress", TempMain.comboZoom, New KeyPressEventArgs(vbCr))
        Assert.Equal(5.0F, Prg.DefaultZoom)
        Assert.Equal(TempWidth * 5, TempMain.picPage.Width)
        TempMain.comboZoom.Text = "abc"
        ' Text that is not a number gives the lower bound, 0.25.
        CallPrivate(TempMain, "comboZoom_KeyPress", TempMain.comboZoom, New KeyPressEventArgs(vbCr))
        Assert.Equal(0.25F, Prg.DefaultZoom)

        ' Picking a listed zoom applies it at once.
        TempMain.comboZoom.SelectedItem = "2.00"
        Assert.Equal(TempWidth * 2, TempMain.picPage.Width)

        ' A landscape page stays wider than tall: its height is the zoomed first width.
        GetPrivate(TempMain, "TempCurrentDocument").PageSettings.Landscape = True
        ' On a landscape page, zoom 0.5 makes the height half of the first width.
        TempMain.comboZoom.SelectedItem = "0.50"
        Assert.Equal(CInt(TempWidth / 2), TempMain.picPage.Height)
        Assert.True(TempMain.picPage.Width > TempMain.picPage.Height)
        TempMain.comboZoom.Text = "1.5"
        CallPrivate(TempMain, "comboZoom_KeyPress", TempMain.comboZoom, New KeyPressEventArgs(vbCr))
        Assert.Equal(CInt(TempWidth * 1.5), TempMain.picPage.Height)

        ' The zoom shown is read back alike when the user's culture has a decimal comma.
        Dim TempCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        ' Pressing Enter twice under a German culture reads back what the first press left in the
        ' box, and the zoom stays 1.5. The culture is restored afterwards.
        CallPrivate(TempMain, "comboZoom_KeyPress", TempMain.comboZoom, New KeyPressEventArgs(vbCr))
        CallPrivate(TempMain, "comboZoom_KeyPress", TempMain.comboZoom, New KeyPressEventArgs(vbCr))
        Threading.Thread.CurrentThread.CurrentCulture = TempCulture
        Assert.Equal(1.5F, Prg.DefaultZoom)
    End Sub

    ''' <summary>
    ''' Auto UPC numbers the barcodes of visible labels only, row by row, from an 11-digit start
    ''' typed into the box, which keeps its designed width.
    ''' </summary>
    <Fact>
    Public Sub AutoUPCNumbersVisibleLabels()
        AddTemplate()
        Mouse("MouseDown", "Fill", 1, 1)
        ' Label 2,1 is hidden, so it keeps the value it had.
        CurrentPage.Labels("2,1").Visible = False
        TempMain.striptUpcStart.Text = "12345678901"
        ' DoEvents lets the layout run before the box width is checked.
        Application.DoEvents()
        Assert.Equal(100, TempMain.striptUpcStart.TextBox.Width)
        ' Numbering runs row by row over the visible labels: 1,1 gets ...901, 3,1 gets ...902, 4,1
        ' gets ...903, 1,2 gets ...904 and 2,2 gets ...905.
        TempMain.stripAutoUPC.PerformClick()
        Assert.Equal("12345678901", CurrentPage.Labels("1,1").Shapes(3).Value)
        Assert.Equal("053334768290", CurrentPage.Labels("2,1").Shapes(3).Value)
        Assert.Equal("12345678902", CurrentPage.Labels("3,1").Shapes(3).Value)
        Assert.Equal("12345678905", CurrentPage.Labels("2,2").Shapes(3).Value)
    End Sub

    ''' <summary>
    ''' The View flags redraw the barcode texts, and Exit saves them as the page shows them.
    ''' </summary>
    <Fact>
    Public Sub ViewFlagsRedrawTheBarcodeTexts()
        Dim TempImage As Image = TempMain.picPage.Image
        ' The click turns ShowCRC off, and the page is redrawn into a new image.
        TempMain.mShowUPCCRC.PerformClick()
        Assert.False(Prg.ShowCRC)
        Assert.NotSame(TempImage, TempMain.picPage.Image)
        TempMain.mShowUPCLeading.PerformClick()
        Assert.False(Prg.ShowLeadingZeros)

        ' Exit with Yes writes the settings file, where the line after each key holds its value.
        AnswerMessage(Sub() TempMain.mExit.PerformClick(), DialogResult.Yes)
        Dim TempLines() As String = IO.File.ReadAllLines(Application.StartupPath & "/PLM2 Settings.txt")
        Assert.Equal("False", TempLines(Array.IndexOf(TempLines, "[DefaultCRC]") + 1))
        Assert.Equal("False", TempLines(Array.IndexOf(TempLines, "[DefaultLeadingZeros]") + 1))
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        Dim TempText As String = ""
        Answer(Sub() TempMain.mAbout.PerformClick(), Sub(TempForm As fAbout)
                                                        ' The About text is read before the dialog is
                                                        ' closed.
                                                        TempText = TempForm.lAbout.Text
                                                        TempForm.bClose.PerformClick()
                                                    End Sub)
        ' The version shown is the assembly's own.
        Assert.Contains("Version " & GetType(fMain).Assembly.GetName.Version.ToString, TempText)
    End Sub

    ''' <summary>
    ''' Info > Manual hands Help/index.html beside the starting program (here the test host) to
    ''' the desktop's opener; the manual ships next to PowerLabelMaker.exe.
    ''' </summary>
    <Fact>
    Public Sub ManualOpensInTheDesktopsBrowser()
        ' The opener is faked, so Opened returns the path that the menu handed over.
        FakeOpener()
        TempMain.mInfoHelp.PerformClick()
        Assert.Equal(Application.StartupPath & "/Help/index.html", Opened())
        ' The manual file itself exists beside the test output.
        Assert.True(IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "/Help/index.html"))
    End Sub
End Class
