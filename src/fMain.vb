''' <summary>
''' The main form of a label editor: it holds the current document and page, lists the label and
''' page templates as clickable thumbnails and buttons, and previews the page in picPage. Drawing
''' runs in two stages. DrawPage renders the whole page into a new bitmap held in picPage.Image, and
''' DrawLabel then redraws one label into that same bitmap, so DrawPage must have run first. Mouse
''' handlers change labels according to the selected mode, and ProcessCmdKey moves the input cursor
''' between labels with the keyboard. The fields below are shared by all handlers, and Prg holds the
''' document and the template lists.
''' </summary>
Public Class fMain
    ''' <summary>
    ''' Counts TimerWeb ticks while a web page loads. The two web menu handlers reset it and give up
    ''' once it passes 5.
    ''' </summary>
    Private TimerWebCount As Integer = 0

    ''' <summary>
    ''' Set to False while the zoom, mode or UPC start controls have focus, so ProcessCmdKey leaves
    ''' keys to them.
    ''' </summary>
    Private TempPreviewKeyEnabled As Boolean = True
    ''' <summary>
    ''' Holds the designer width of picPage, read at load. Both zoom handlers multiply it by the
    ''' zoom factor.
    ''' </summary>
    Private TempPicPageWidth As Integer
    ''' <summary>
    ''' Points to the same object as Prg.Document once NewDocument or LoadFile has set it.
    ''' </summary>
    Public TempCurrentDocument As DocumentClass
    ''' <summary>
    ''' Holds the page being shown and edited, always taken as item 1 of the document's Pages
    ''' collection.
    ''' </summary>
    Private TempCurrentPage As PageClass
    ''' <summary>
    ''' Holds the template that Paint and Fill copy onto labels. Clicking a thumbnail chooses it,
    ''' and ShowLabelTemplates resets it to the first template.
    ''' </summary>
    Private TempCurrentLabelTemplate As LabelClass
    ''' <summary>
    ''' Holds the key of the label painted last. A Paint drag uses it to avoid repainting the same
    ''' label.
    ''' </summary>
    Private TempPreviousLabelKey As String
    ''' <summary>
    ''' Holds the label that has keyboard focus. While it is Nothing, ProcessCmdKey ignores every
    ''' key.
    ''' </summary>
    Public TempCurrentLabel As LabelClass
    ''' <summary>
    ''' Holds the visibility chosen by the click that starts a Toggle drag. Each label passed over
    ''' afterwards is set to this value.
    ''' </summary>
    Private TempToggleMode As Boolean = False
    ''' <summary>
    ''' Holds the blink phase of the input dot, flipped by Timer1_Tick.
    ''' </summary>
    Private TempEditDotVisible As Boolean = False

    ''' <summary>
    ''' Each flag clears one part of the state on its own: a fresh one-page document, the texture
    ''' list, the label templates or the page templates. The lists are then rebuilt, and page
    ''' template 0 is applied only when a new document was made and page templates are left.
    ''' </summary>
    Private Sub NewDocument(ByVal TempNewDocument As Boolean, ByVal TempNewLabels As Boolean, ByVal TempNewPages As Boolean, ByVal TempNewTextures As Boolean)
        If TempNewDocument Then
            ' The document is replaced before its page is set up, so TempCurrentPage never points
            ' at a page of the old document.
            Prg.Document = New DocumentClass
            TempCurrentDocument = Prg.Document

            Prg.Document.Modified = False
            Prg.Document.Pages.Clear()

            Prg.Document.Pages.Add(New PageClass)
            ' Pages is indexed from 1, so item 1 is the first page.
            TempCurrentPage = Prg.Document.Pages.Item(1)
            TempCurrentLabel = Nothing
            Prg.CurrentInput = Nothing

            ' Builds the label grid from the page's columns and rows before anything draws it.
            TempCurrentPage.GenerateLabels()

            ' The preview stays hidden until ApplyPageTemplate gives the page a size and shows it.
            picPage.Visible = False
        End If

        If TempNewTextures Then
            Prg.BackgroundTemplatesModified = False
            Prg.BackgroundTemplates.Clear()
        End If

        If TempNewLabels Then
            Prg.LabelTemplatesModified = False
            Prg.LabelTemplates.Clear()
            Prg.TemplatesFileName = ""

            TempCurrentLabelTemplate = Nothing
        End If

        If TempNewPages Then
            Prg.PrinterTemplatesModified = False
            Prg.DocumentTemplates.Clear()
            Prg.PrinterSettingsFileName = ""
        End If

        ' Re-selects the first page after the resets above, even when the document itself was
        ' kept.
        If TempCurrentDocument.Pages.Count > 0 Then
            TempCurrentPage = TempCurrentDocument.Pages.Item(1)
        End If

        ' ShowLabelTemplates also selects the first template again, or leaves the selection empty
        ' when the list was cleared.
        ShowLabelTemplates()
        ShowDocumentTemplates()

        If TempNewDocument And (Prg.DocumentTemplates.Count > 0) Then
            ApplyPageTemplate(0)
        End If
    End Sub

    ''' <summary>
    ''' Gives every thumbnail a flat border. The caller then marks the selected one with Fixed3D, so
    ''' at most one looks raised.
    ''' </summary>
    Private Sub ResetThumbBorders()
        Dim TempPic As PictureBox
        For Each TempPic In flowLabelTemplates.Controls
            TempPic.BorderStyle = BorderStyle.FixedSingle
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds one thumbnail per label template. Each thumbnail's Tag holds its index as text, and
    ''' picLabelTemplate_Click reads it back with Val. The first thumbnail created is remembered and
    ''' shown as selected, matching TempCurrentLabelTemplate being set to item 0.
    ''' </summary>
    Private Sub ShowLabelTemplates()
        Dim I As Integer = 0
        Dim TempPic As PictureBox

        flowLabelTemplates.Controls.Clear()

        TempPic = Nothing

        For I = 0 To Prg.LabelTemplates.Count - 1
            Dim TempNewPic As New PictureBox

            ' TempPic keeps only the first picture created in the loop.
            If IsNothing(TempPic) Then
                TempPic = TempNewPic
            End If

            ' Width is copied from the designer thumbnail and height is width times the template's
            ' Ratio. For example, width 100 and Ratio 0.5 give a 100 x 50 thumbnail.
            TempNewPic.Size = New System.Drawing.Size(picLabelTemplate.Size.Width, picLabelTemplate.Size.Width * Prg.LabelTemplates.Item(I).Ratio)
            TempNewPic.BorderStyle = picLabelTemplate.BorderStyle
            TempNewPic.Tag = Format(I)

            Me.DrawLabelThumb(Prg.LabelTemplates.Item(I), TempNewPic)

            flowLabelTemplates.Controls.Add(TempNewPic)

            AddHandler TempNewPic.Click, AddressOf picLabelTemplate_Click
        Next

        ' With no templates the selection is left as it was, and TempPic stays Nothing.
        If Prg.LabelTemplates.Count > 0 Then
            TempCurrentLabelTemplate = Prg.LabelTemplates.Item(0)

            ResetThumbBorders()
            TempPic.BorderStyle = BorderStyle.Fixed3D
        End If
    End Sub

    ''' <summary>
    ''' Draws the template scaled into the thumbnail's own size. Label Templates Setup uses it for
    ''' its thumbnails too.
    ''' </summary>
    Public Sub DrawLabelThumb(ByRef TempLabel As LabelClass, ByRef TempPic As PictureBox)
        ' The bitmap matches the PictureBox size, so the whole label is drawn from 0,0 to the full
        ' width and height.
        Dim TempBitmap As New Bitmap(TempPic.Width, TempPic.Height)
        Dim TempGraphic As Graphics = Graphics.FromImage(TempBitmap)

        General.GraphicsSetHighQuality(TempGraphic)
        TempLabel.DrawLabel(TempGraphic, 0, 0, TempBitmap.Width, TempBitmap.Height, False)
        ' The Graphics is released once drawing ends, but the bitmap stays in use as the
        ' thumbnail's image.
        TempGraphic.Dispose()

        TempPic.Image = TempBitmap
    End Sub

    ''' <summary>
    ''' Rebuilds one button per page template, styled like the designer button bPageTemplate. Each
    ''' button's Tag holds the template index for bPageTemplate_Click.
    ''' </summary>
    Private Sub ShowDocumentTemplates()
        flowDocumentTemplates.Controls.Clear()

        For I As Integer = 0 To Prg.DocumentTemplates.Count - 1
            Dim TempBut As New Button

            TempBut.Size = bPageTemplate.Size
            TempBut.BackgroundImage = bPageTemplate.BackgroundImage
            TempBut.BackgroundImageLayout = bPageTemplate.BackgroundImageLayout
            ' The caption is the printer name on one line and "columns x rows" on the next, for
            ' example "3 x 10".
            TempBut.Text = Prg.DocumentTemplates.Item(I).PrinterSettings.PrinterName & ChrW(13) & ChrW(10) & Format(Prg.DocumentTemplates.Item(I).Columns) & " x " & Format(Prg.DocumentTemplates.Item(I).Rows)
            TempBut.Tag = I.ToString

            AddHandler TempBut.Click, AddressOf bPageTemplate_Click

            flowDocumentTemplates.Controls.Add(TempBut)
        Next
    End Sub

    ''' <summary>
    ''' Copies the chosen page template into the current document, rebuilds the page grid from it
    ''' and sizes the preview. Nothing happens when there are no page templates. Callers follow it
    ''' with DrawPage, because resizing does not redraw.
    ''' </summary>
    Private Sub ApplyPageTemplate(ByVal TempTemplateNo As Integer)
        If Prg.DocumentTemplates.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor

            stripPicPage.Enabled = True

            ' The document's columns, rows and spacing come from the template, and the four lines
            ' after this copy them onto the page.
            Prg.DocumentTemplates.Item(TempTemplateNo).CopyTo(TempCurrentDocument, False)

            TempCurrentPage.Columns = TempCurrentDocument.Columns
            TempCurrentPage.Rows = TempCurrentDocument.Rows
            TempCurrentPage.ColumnSpacing = TempCurrentDocument.ColumnSpacing
            TempCurrentPage.RowSpacing = TempCurrentDocument.RowSpacing
            ' Regenerating labels here replaces the page's labels with a fresh grid of the new
            ' size.
            TempCurrentPage.GenerateLabels()

            ' The base preview width is 650 pixels times the default zoom. Height follows the
            ' paper's aspect ratio: for paper 850 wide and 1100 high at zoom 1, the height is 1100
            ' / 850 * 650, which is about 841.
            picPage.Width = 650 * Prg.DefaultZoom
            picPage.Height = (TempCurrentDocument.PageSettings.PaperSize.Height / TempCurrentDocument.PageSettings.PaperSize.Width) * picPage.Width

            ' For landscape the two sides are swapped, so the example above becomes 841 wide and
            ' 650 high.
            If TempCurrentDocument.PageSettings.Landscape Then
                Dim TempSwitch As Integer

                TempSwitch = picPage.Height
                picPage.Height = picPage.Width
                picPage.Width = TempSwitch
            End If

            flowLabelTemplates.Enabled = True
            picPage.Visible = True

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Renders the whole page into a new bitmap the size of picPage and makes it the preview image.
    ''' While drawing, spacing is forced to 2 pixels for the screen and then restored, so the page's
    ''' own spacing is unchanged afterwards.
    ''' </summary>
    Private Sub DrawPage()
        Me.Cursor = Cursors.WaitCursor

        ' This PageClass only stores the two spacing values until they are put back.
        Dim TempOldPage As New PageClass
        Dim TempArea As Rectangle

        TempOldPage.ColumnSpacing = TempCurrentPage.ColumnSpacing
        TempOldPage.RowSpacing = TempCurrentPage.RowSpacing
        TempCurrentPage.ColumnSpacing = 2
        TempCurrentPage.RowSpacing = 2

        ' Labels are drawn inside a 5-pixel border. picPage_MouseDown and picPage_MouseMove build
        ' the same rectangle, so hit-testing matches what is drawn.
        TempArea = New Rectangle(5, 5, picPage.Width - 10, picPage.Height - 10)

        Dim tempBitmap As New Bitmap(picPage.Width, picPage.Height)
        Dim tempGraphic As Graphics = Graphics.FromImage(tempBitmap)

        General.GraphicsSetHighQuality(tempGraphic)
        TempCurrentPage.PrintPage(tempGraphic, TempArea, False)

        ' The old image is released before it is replaced, so bitmaps do not pile up across
        ' redraws.
        If Not IsNothing(picPage.Image) Then picPage.Image.Dispose()
        picPage.Image = tempBitmap

        picPage.Refresh()

        tempGraphic.Dispose()

        TempCurrentPage.ColumnSpacing = TempOldPage.ColumnSpacing
        TempCurrentPage.RowSpacing = TempOldPage.RowSpacing

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Redraws one label, by key, into the existing preview bitmap, using the same 2-pixel spacing
    ''' and 5-pixel border as DrawPage so it lands where DrawPage put it. picPage.Image must already
    ''' exist. With ShowInputDot, a dot marks the current input's position.
    ''' </summary>
    Private Sub DrawLabel(ByVal TempLabelKey As String, Optional ByVal ShowInputDot As Boolean = False)
        Dim TempOldPage As New PageClass
        Dim TempPosition As Point
        Dim TempArea As Rectangle

        TempOldPage.ColumnSpacing = TempCurrentPage.ColumnSpacing
        TempOldPage.RowSpacing = TempCurrentPage.RowSpacing
        TempCurrentPage.ColumnSpacing = 2
        TempCurrentPage.RowSpacing = 2

        TempArea = New Rectangle(5, 5, picPage.Width - 10, picPage.Height - 10)

        Dim tempGraphic As Graphics = Graphics.FromImage(picPage.Image)

        General.GraphicsSetHighQuality(tempGraphic)
        TempCurrentPage.DrawLabel(tempGraphic, TempArea, False, TempLabelKey, 1)

        If ShowInputDot Then
            ' Reads the input position from the same graphics and area, so the point is in picPage
            ' pixels.
            TempPosition = TempCurrentPage.GetInputPosition(tempGraphic, TempArea, False, TempLabelKey)
        End If

        picPage.Refresh()

        tempGraphic.Dispose()

        ' The dot is drawn only when both coordinates are nonzero and the label is visible.
        If ShowInputDot And Not TempPosition.X = 0 And Not TempPosition.Y = 0 And TempCurrentPage.Labels.Item(TempLabelKey).Visible Then
            Dim tempRect As Rectangle
            Dim tempZoom As Single

            ' The dot is 8 pixels across times the zoom shown in comboZoom, centred on the
            ' position. At zoom 2 it is a 16-pixel square starting 8 pixels up and left.
            tempZoom = Val(comboZoom.Text)

            ' The dot is painted on the control's surface, not into picPage.Image. The next
            ' Refresh wipes it, and Timer1_Tick uses this to make it blink.
            tempGraphic = picPage.CreateGraphics
            tempRect = New Rectangle(TempPosition.X - 4 * tempZoom, TempPosition.Y - 4 * tempZoom, 8 * tempZoom, 8 * tempZoom)

            tempGraphic.DrawImage(picDot.Image, tempRect)
            tempGraphic.Dispose()
        End If

        TempCurrentPage.ColumnSpacing = TempOldPage.ColumnSpacing
        TempCurrentPage.RowSpacing = TempOldPage.RowSpacing
    End Sub

    ''' <summary>
    ''' PrintPage handler. The current page is drawn with True into the paper, turned for
    ''' landscape, less its margins (ev.MarginBounds on Windows; Mono takes the margins off the
    ''' upright paper), where the screen drawing passes False. HasMorePages is never set, so one
    ''' page is printed.
    ''' </summary>
    Private Sub PrintCurrentPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim TempGraphic As Graphics = ev.Graphics
        Dim TempArea As Rectangle
        Dim TempAreaX As Integer = 0
        Dim TempAreaY As Integer = 0
        ' The paper size is the starting area, and the margins are taken off it below.
        Dim TempAreaWidth As Integer = General.PaperBounds(TempCurrentDocument.PageSettings).Width
        Dim TempAreaHeight As Integer = General.PaperBounds(TempCurrentDocument.PageSettings).Height

        ' Worked example: paper 850 x 1100 with margins of 100 on every side gives a print area of
        ' (100, 100, 650, 900).
        TempAreaX = TempAreaX + TempCurrentDocument.PageSettings.Margins.Left
        TempAreaY = TempAreaY + TempCurrentDocument.PageSettings.Margins.Top
        TempAreaWidth = TempAreaWidth - TempCurrentDocument.PageSettings.Margins.Right - TempCurrentDocument.PageSettings.Margins.Left
        TempAreaHeight = TempAreaHeight - TempCurrentDocument.PageSettings.Margins.Bottom - TempCurrentDocument.PageSettings.Margins.Top
        TempArea = New Rectangle(TempAreaX, TempAreaY, TempAreaWidth, TempAreaHeight)

        ' ev.Graphics belongs to the print job, which still needs it after this handler.
        TempCurrentPage.PrintPage(TempGraphic, TempArea, True)
    End Sub

    ''' <summary>
    ''' Writes templates, page templates and the document into one text file as three sections, each
    ''' between a start marker and an end marker. LoadFile finds the sections by these same markers,
    ''' so the marker strings must stay the same in both places. The modified flags are cleared as
    ''' each section is written.
    ''' </summary>
    Private Sub Save(ByVal TempFilename As String)
        Dim TempList As New List(Of String)

        Application.UseWaitCursor = True
        ' Lets the wait cursor appear before the write starts.
        Application.DoEvents()

        TempList.Add("[---Templates---]")
        Prg.SaveTemplates(TempList)
        TempList.Add("[---TemplatesEnd---]")

        Prg.BackgroundTemplatesModified = False
        Prg.LabelTemplatesModified = False

        TempList.Add("[---Printers---]")
        Prg.SavePrinterTemplates(TempList)
        TempList.Add("[---PrintersEnd---]")

        Prg.PrinterTemplatesModified = False

        TempList.Add("[---Document---]")
        TempCurrentDocument.SaveToList(TempList, True)
        TempList.Add("[---DocumentEnd---]")

        Prg.Document.Modified = False

        TempCurrentDocument.Modified = False
        ' The whole list is written in one call after all sections are gathered.
        General.SaveListToFile(TempFilename, TempList, "")

        Application.UseWaitCursor = False

        MsgBox("Saved.")
    End Sub

    ''' <summary>
    ''' Nothing happens when the file does not exist. Otherwise a new document replaces the current
    ''' one, and the file's three sections are read by their markers. They load in order: label
    ''' templates, page templates, then the document, with the template lists on screen rebuilt
    ''' along the way. The modified flags are cleared after loading, so a freshly opened file counts
    ''' as unchanged.
    ''' </summary>
    Private Sub LoadFile(ByVal TempFilename As String)
        If IO.File.Exists(TempFilename) Then
            Dim TempList, TempListDocument, TempListPrinters, TempListTemplates As New List(Of String)

            Me.Cursor = Cursors.WaitCursor

            ' The folder and file are stored in Prg, and fMain_Load reopens RecentFile on the next
            ' start.
            Prg.RecentPath = General.GetFilePath(TempFilename)
            Prg.RecentFile = TempFilename

            Prg.Document = New DocumentClass
            TempCurrentDocument = Prg.Document
            TempCurrentDocument.FileName = TempFilename

            TempList = New List(Of String)

            General.LoadListFromFile(TempCurrentDocument.FileName, TempList, "")
            ' Each section is taken out by its start and end marker, matching what Save writes.
            TempListDocument = Prg.GetListData(TempList, "[---Document---]", "[---DocumentEnd---]")
            TempListTemplates = Prg.GetListData(TempList, "[---Templates---]", "[---TemplatesEnd---]")
            TempListPrinters = Prg.GetListData(TempList, "[---Printers---]", "[---PrintersEnd---]")

            If Not IsNothing(TempCurrentPage) Then
                TempCurrentPage.Modified = False
            End If

            Prg.LoadTemplates(TempListTemplates, False)
            ShowLabelTemplates()
            Prg.BackgroundTemplatesModified = False
            Prg.LabelTemplatesModified = False

            Prg.LoadPrinterTemplates(TempListPrinters)
            ShowDocumentTemplates()
            Prg.PrinterTemplatesModified = False

            TempCurrentDocument.LoadFromList(TempListDocument, 0)
            ' Pages is indexed from 1, and the loaded document is expected to hold at least one
            ' page.
            TempCurrentPage = TempCurrentDocument.Pages.Item(1)
            TempCurrentLabel = Nothing
            Prg.CurrentInput = Nothing

            TempCurrentDocument.Modified = False

            If Not TempCurrentPage Is Nothing Then
                TempCurrentPage.Modified = False
            End If

            stripPicPage.Enabled = True

            ' Height is recomputed from the current preview width and the loaded paper's aspect
            ' ratio.
            picPage.Height = (TempCurrentDocument.PageSettings.PaperSize.Height / TempCurrentDocument.PageSettings.PaperSize.Width) * picPage.Width

            ' When any page template exists, template 0 is applied, which also rebuilds the page
            ' grid and the preview size.
            If Prg.DocumentTemplates.Count > 0 Then
                ApplyPageTemplate(0)
            End If

            Prg.Document.Modified = False
            ' The open folder is the text before the last backslash or slash. "C:\Labels\a.plm2"
            ' gives "C:\Labels".
            Prg.OpenPath = General.GetFilePath(TempFilename)

            ' The window title shows the open file's full path.
            Me.Text = "Power Label Maker 2 - " & TempFilename

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' This override sees keys before the focused control does. Returning True consumes the key,
    ''' and returning False lets it go on. It is switched off while the zoom, mode or UPC start
    ''' controls have focus, and until a label on the page has been clicked.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
       ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Every key below is handled only while label keys are on and a label has focus. Each
        ' handled key returns True, even when nothing changed, so the focused control never sees
        ' it.
        If TempPreviewKeyEnabled And Not IsNothing(TempCurrentLabel) Then
            Dim TempInput As Object = Nothing
            Dim TempLabel As LabelClass = Nothing

            Select Case keyData
                ' Space moves to the next editable text on the same label. Past the last one, it
                ' moves to the first input of the label on the right, but only if that label has
                ' inputs.
                Case Keys.Space
                    TempInput = TempCurrentPage.GetNextEditableText(TempCurrentLabel)

                    If Not IsNothing(TempInput) Then
                        Prg.CurrentInput = TempInput
                    Else
                        TempLabel = TempCurrentPage.GetLabelRight(TempCurrentLabel)

                        If Not IsNothing(TempLabel) Then
                            If TempLabel.InputTexts.Count > 0 Then
                                TempCurrentLabel = TempLabel
                                Prg.CurrentInput = TempCurrentLabel.InputTexts.Item(0)
                            End If
                        End If
                    End If

                    ' The dot is shown at once after each move, so the blink starts from the
                    ' visible phase.
                    TempEditDotVisible = True

                    DrawLabel(TempCurrentLabel.Key, True)
                    Return True
                Case Keys.Enter
                    If Not IsNothing(Prg.CurrentInput) Then
                        Dim TempNewText As String

                        ' A UPC input is edited through an input box. Only a nonzero number is
                        ' accepted, stored as Format(Val(...)), so "00123" becomes "123". Any
                        ' other input opens the text editing dialog, and the value changes only on
                        ' OK.
                        If Prg.CurrentInput.Name = "UPC" Then
                            TempNewText = InputBox("Enter new UPC code", "PLM - Enter UPC Code", Prg.CurrentInput.Value)

                            If IsNumeric(TempNewText) Then
                                If Val(TempNewText) <> 0 Then
                                    Prg.CurrentInput.Value = Format(Val(TempNewText))
                                    ' Edits mark the label, page and document as modified. Paint
                                    ' asks before overwriting a label with this flag set, and Fill
                                    ' checks it through HasLabelBeenModified.
                                    TempCurrentLabel.Modified = True
                                    TempCurrentPage.Modified = True
                                    TempCurrentDocument.Modified = True

                                    TempEditDotVisible = True

                                    DrawLabel(TempCurrentLabel.Key, True)
                                End If
                            End If
                        Else
                            fEditData.tEnterText.Text = Prg.CurrentInput.Value
                            fEditData.tEnterText.Font = Prg.CurrentInput.Font
                            fEditData.tCharacters.Font = Prg.CurrentInput.Font

                            If fEditData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Prg.CurrentInput.Value = fEditData.tEnterText.Text
                                TempCurrentLabel.Modified = True
                                TempCurrentPage.Modified = True
                                TempCurrentDocument.Modified = True

                                TempEditDotVisible = True

                                DrawLabel(TempCurrentLabel.Key, True)
                            End If
                        End If
                    End If
                    Return True
                ' Left first looks for an input to the left inside the label. Failing that, it
                ' moves to the left neighbour label's rightmost input, and the current label
                ' changes only when one exists. Right, Up and Down follow the same pattern, each
                ' entering the neighbour from the opposite edge.
                Case Keys.Left
                    TempInput = TempCurrentLabel.FindInputLeft(Prg.CurrentInput)

                    If Not IsNothing(TempInput) Then
                        Prg.CurrentInput = TempInput
                    Else
                        TempLabel = TempCurrentPage.GetLabelLeft(TempCurrentLabel)

                        If Not IsNothing(TempLabel) Then
                            TempInput = TempLabel.GetRightInput

                            If Not IsNothing(TempInput) Then
                                TempCurrentLabel = TempLabel
                                Prg.CurrentInput = TempInput
                            End If
                        End If
                    End If

                    TempEditDotVisible = True

                    DrawLabel(TempCurrentLabel.Key, True)
                    Return True
                Case Keys.Right
                    TempInput = TempCurrentLabel.FindInputRight(Prg.CurrentInput)

                    If Not IsNothing(TempInput) Then
                        Prg.CurrentInput = TempInput
                    Else
                        TempLabel = TempCurrentPage.GetLabelRight(TempCurrentLabel)

                        If Not IsNothing(TempLabel) Then
                            TempInput = TempLabel.GetLeftInput

                            If Not IsNothing(TempInput) Then
                                TempCurrentLabel = TempLabel
                                Prg.CurrentInput = TempInput
                            End If
                        End If
                    End If

                    TempEditDotVisible = True

                    DrawLabel(TempCurrentLabel.Key, True)
                    Return True
                Case Keys.Up
                    TempInput = TempCurrentLabel.FindInputTop(Prg.CurrentInput)

                    If Not IsNothing(TempInput) Then
                        Prg.CurrentInput = TempInput
                    Else
                        TempLabel = TempCurrentPage.GetLabelTop(TempCurrentLabel)

                        If Not IsNothing(TempLabel) Then
                            TempInput = TempLabel.GetBottomInput

                            If Not IsNothing(TempInput) Then
                                TempCurrentLabel = TempLabel
                                Prg.CurrentInput = TempInput
                            End If
                        End If
                    End If

                    TempEditDotVisible = True

                    DrawLabel(TempCurrentLabel.Key, True)
                    Return True
                Case Keys.Down
                    TempInput = TempCurrentLabel.FindInputBottom(Prg.CurrentInput)

                    If Not IsNothing(TempInput) Then
                        Prg.CurrentInput = TempInput
                    Else
                        TempLabel = TempCurrentPage.GetLabelBottom(TempCurrentLabel)

                        If Not IsNothing(TempLabel) Then
                            TempInput = TempLabel.GetTopInput

                            If Not IsNothing(TempInput) Then
                                TempCurrentLabel = TempLabel
                                Prg.CurrentInput = TempInput
                            End If
                        End If
                    End If

                    TempEditDotVisible = True

                    DrawLabel(TempCurrentLabel.Key, True)
                    Return True
                ' All other keys go on to the focused control as normal.
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Prg and General must be created first, because everything after uses them. Settings load
    ''' before the controls read defaults from them. A fresh document is made before any recent file
    ''' is loaded over it, and DrawPage runs last, so the preview bitmap exists for later DrawLabel
    ''' calls.
    ''' </summary>
    Private Sub fMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        panelMain.Dock = DockStyle.Fill

        Me.Cursor = Cursors.WaitCursor

        Prg = New ProgramClass
        General = New GeneralClass

        Prg.LoadProgramSettings()

        If Prg.FirstRun Then
            Prg.FirstRun = False
            ' The first-run dialog is shown once, and FirstRun is cleared before it so the next
            ' settings save records it.
            fFirstRun.ShowDialog()
        End If

        ' Sets the wait cursor again, after the first-run dialog may have run.
        Me.Cursor = Cursors.WaitCursor

        Prg.Document = New DocumentClass()

        comboMode.SelectedItem = "Edit"

        ' The zoom is written with the invariant culture, so Val, which always reads "." as the
        ' decimal point, reads it back correctly.
        comboZoom.SelectedText = Prg.DefaultZoom.ToString(Globalization.CultureInfo.InvariantCulture)
        mShowUPCLeading.Checked = Prg.DefaultLeadingZeros
        mShowUPCCRC.Checked = Prg.DefaultCRC
        striptUpcStart.Text = Prg.DefaultStartUPC.ToString
        ' This is read before any zoom handler resizes picPage, so it stays the 1x base width.
        TempPicPageWidth = picPage.Width

        ShowDocumentTemplates()

        ShowLabelTemplates()
        NewDocument(True, False, False, False)

        General.LoadFormPosition(Me, False, False)

        ' An empty RecentFile means nothing is reopened.
        If Not Prg.RecentFile = "" Then
            LoadFile(Prg.RecentFile)
        End If

        DrawPage()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists each modified part: the page, label templates, textures and page templates. If any are
    ''' modified, the user is asked whether to exit without saving, with singular or plural wording
    ''' based on the count. Settings are saved only when the form does close. Answering No sets
    ''' e.Cancel and keeps the form open.
    ''' </summary>
    Private Sub fMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim TempCount As Integer
        Dim TempExit As Boolean = True
        ' The list begins with a line break, so the items start on their own line below the
        ' heading in the message.
        Dim TempText As String = ChrW(13) & ChrW(10)

        TempCount = 0

        If Not IsNothing(TempCurrentPage) Then
            If TempCurrentPage.Modified Then
                TempText = TempText & "Document" & ChrW(13) & ChrW(10)
                TempCount = TempCount + 1
            End If
        End If

        If Prg.LabelTemplatesModified Then
            TempText = TempText & "Label templates" & ChrW(13) & ChrW(10)
            TempCount = TempCount + 1
        End If

        If Prg.BackgroundTemplatesModified Then
            TempText = TempText & "Texture templates" & ChrW(13) & ChrW(10)
            TempCount = TempCount + 1
        End If

        If Prg.PrinterTemplatesModified Then
            TempText = TempText & "Page templates" & ChrW(13) & ChrW(10)
            TempCount = TempCount + 1
        End If

        If TempCount > 0 Then
            If TempCount > 1 Then
                If MsgBox("The following items have been modified:" & ChrW(13) & ChrW(10) & TempText & ChrW(13) & ChrW(10) & "Do you want to exit without saving the changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    TempExit = True
                Else
                    TempExit = False
                End If
            Else
                If MsgBox("The following item has been modified:" & ChrW(13) & ChrW(10) & TempText & ChrW(13) & ChrW(10) & "Do you want to exit without saving the changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    TempExit = True
                Else
                    TempExit = False
                End If
            End If
        End If

        If TempExit Then
            General.SaveFormPosition(Me, False)
            ' The UPC start number, CRC and leading-zero choices are written back as defaults
            ' before settings are saved.
            Prg.DefaultStartUPC = Val(striptUpcStart.Text)
            Prg.DefaultCRC = Prg.ShowCRC
            Prg.DefaultLeadingZeros = Prg.ShowLeadingZeros
            Prg.SaveProgramSettings()
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub mFile_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFile.DropDownOpening
        ' The Save menu text shows the current document's file name each time the File menu opens.
        mSave.Text = "Save " & TempCurrentDocument.FileName
        mSave.Enabled = True
        mSaveAs.Enabled = True
    End Sub

    ''' <summary>
    ''' Each checkbox in the New options dialog maps to one NewDocument flag, and the page is
    ''' redrawn only after OK.
    ''' </summary>
    Private Sub mNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mNew.Click
        If fNewOptions.ShowDialog = Windows.Forms.DialogResult.OK Then
            NewDocument(fNewOptions.chNewDocument.Checked, fNewOptions.chNewLabels.Checked, fNewOptions.chNewPages.Checked, fNewOptions.chEraseTextures.Checked)

            DrawPage()
        End If
    End Sub

    Private Sub mFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFileOpen.Click
        Dim OpenDialog As New OpenFileDialog

        OpenDialog.AddExtension = True
        OpenDialog.CheckFileExists = True
        OpenDialog.CheckPathExists = True
        OpenDialog.DefaultExt = "PLM2"
        OpenDialog.Filter = "(*.PLM2)|*.PLM2"
        OpenDialog.Title = "Open file"

        ' With no open path yet, the dialog starts in the recent file's folder, and a trailing
        ' backslash is added when missing.
        If Prg.OpenPath = "" Then
            Prg.OpenPath = Prg.RecentPath
        End If

        If Not Prg.OpenPath.EndsWith("\") Then
            Prg.OpenPath = Prg.OpenPath & "\"
        End If

        OpenDialog.InitialDirectory = Prg.OpenPath

        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The extension is checked again without regard to case, so only .plm2 files reach
            ' LoadFile.
            If OpenDialog.FileName.ToLower.EndsWith(".plm2") Then
                LoadFile(OpenDialog.FileName)

                DrawPage()
            End If
        End If
    End Sub

    Private Sub mSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSave.Click
        Dim TempTrialExpired As Boolean = True

        MsgBox("This feature is only available in the full version.")
    End Sub

    Private Sub mSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSaveAs.Click
        Dim TempTrialExpired As Boolean = True

        MsgBox("This feature is only available in the full version.")
    End Sub

    ''' <summary>
    ''' Writes only the label and texture templates, without the section markers Save adds.
    ''' mImportTemplates_Click reads a file in this bare form. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub mExportTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mExportTemplates.Click
        Dim SaveDialog As SaveFileDialog
        Dim TempFileName As String
        Dim TempProceed As Boolean = True

        TempFileName = ""

        SaveDialog = New SaveFileDialog
        SaveDialog.FileName = TempFileName
        SaveDialog.AddExtension = True
        SaveDialog.CheckFileExists = False
        SaveDialog.CheckPathExists = True
        SaveDialog.DefaultExt = "PLMT"
        SaveDialog.Filter = "(*.PLMT)|*.PLMT"
        SaveDialog.Title = "Save file"

        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            TempFileName = SaveDialog.FileName
        Else
            TempProceed = False
        End If

        If Not TempFileName = "" And TempProceed Then
            Dim TempList As New List(Of String)

            Prg.SaveTemplates(TempList)
            General.SaveListToFile(TempFileName, TempList, "")

            MsgBox("Templates exported.")
        End If
    End Sub

    ''' <summary>
    ''' Reads a template file, offering the program's Templates folder as the start place. The
    ''' loaded templates pass True as the second argument to LoadTemplates, where LoadFile passes
    ''' False. Page template 0 is applied again if any page templates exist.
    ''' </summary>
    Private Sub mImportTemplates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mImportTemplates.Click
        Dim OpenDialog As New OpenFileDialog

        OpenDialog.AddExtension = True
        OpenDialog.CheckFileExists = True
        OpenDialog.CheckPathExists = True
        OpenDialog.DefaultExt = "PLMT"
        OpenDialog.Filter = "(*.PLMT)|*.PLMT"
        OpenDialog.Title = "Open file"
        OpenDialog.CustomPlaces.Add(Application.StartupPath & "\Templates\")
        OpenDialog.InitialDirectory = Application.StartupPath & "\Templates\"

        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If OpenDialog.FileName.ToLower.EndsWith(".plmt") Then
                Dim TempList As New List(Of String)

                General.LoadListFromFile(OpenDialog.FileName, TempList, "")

                Prg.LoadTemplates(TempList, True)
                ShowLabelTemplates()

                If Prg.DocumentTemplates.Count > 0 Then
                    ApplyPageTemplate(0)
                End If

                Prg.Document.Modified = False

                Prg.OpenPath = General.GetFilePath(OpenDialog.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Printing uses the document's own printer and page settings. PrintCurrentPage draws the page
    ''' in the PrintPage event.
    ''' </summary>
    Private Sub mPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPrint.Click
        Dim TempDoc As New Printing.PrintDocument

        TempDoc.PrinterSettings = TempCurrentDocument.PrinterSettings
        TempDoc.DefaultPageSettings = TempCurrentDocument.PageSettings

        AddHandler TempDoc.PrintPage, AddressOf PrintCurrentPage

        ' Print returns after the print job has run its PrintPage events.
        TempDoc.Print()
    End Sub

    ''' <summary>
    ''' Loads a text page of version data in a hidden browser form. The loop pumps messages until
    ''' the page text arrives or TimerWeb has ticked more than 5 times. How long that takes depends
    ''' on the timer's interval. The order link opens only when the update link is not empty and the
    ''' order link is an absolute http or https URL.
    ''' </summary>
    Private Sub mOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mOrder.Click
        Dim TempWeb As fWeb = New fWeb

        TempWeb.Web.Navigate("http://software.zenmevel.com/PLM/PLM.txt")
        Application.DoEvents()

        TimerWebCount = 0
        TimerWeb.Enabled = True

        ' DoEvents keeps the browser and TimerWeb_Tick running while this loop waits.
        While TempWeb.Web.DocumentText = "" And TimerWebCount <= 5
            Application.DoEvents()
        End While

        TimerWeb.Enabled = False

        If TimerWebCount <= 5 Then
            Try
                ' GetElementById returns Nothing for a missing element, so a missing field raises
                ' an exception, which the Catch below turns into the error message.
                Dim TempVersion As String = TempWeb.Web.Document.GetElementById("Version").InnerText
                Dim TempUrl As String = TempWeb.Web.Document.GetElementById("UpdateURL").InnerText
                Dim TempOrderUrl As String = TempWeb.Web.Document.GetElementById("OrderURL").InnerText

                If Not TempUrl = "" AndAlso IsWebUrl(TempOrderUrl) Then
                    General.OpenWithDesktop(TempOrderUrl)
                Else
                    MsgBox("Error when trying to access order site." & ChrW(13) & ChrW(10) & "Please visit software.zenmevel.com for ordering informations.")
                End If
            Catch ex As Exception
                MsgBox("Error when trying to access order site." & ChrW(13) & ChrW(10) & "Please visit software.zenmevel.com for ordering informations." & ChrW(13) & ChrW(10) & ex.Message)
            End Try
        Else
            MsgBox("Error when trying to access order site." & ChrW(13) & ChrW(10) & "Please visit software.zenmevel.com for ordering informations.")
        End If

        ' The browser form is disposed on every path, including timeouts and errors.
        TempWeb.Dispose()
    End Sub

    Private Sub mExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Check marks are reloaded from Prg each time the menu opens. The click handlers only flip
    ''' Prg's flags and redraw.
    ''' </summary>
    Private Sub mView_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mView.DropDownOpening
        mShowUPCCRC.Checked = Prg.ShowCRC
        mShowUPCLeading.Checked = Prg.ShowLeadingZeros
    End Sub

    Private Sub mShowUPCCRC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mShowUPCCRC.Click
        Prg.ShowCRC = Not Prg.ShowCRC

        DrawPage()
    End Sub

    Private Sub mShowUPCLeading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mShowUPCLeading.Click
        Prg.ShowLeadingZeros = Not Prg.ShowLeadingZeros

        DrawPage()
    End Sub

    Private Sub mInfoHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mInfoHelp.Click
        General.OpenWithDesktop(Prg.HelpIndex)
    End Sub

    ''' <summary>
    ''' Waits for the same version page as mOrder_Click, within the same tick limit, and reads the
    ''' same three elements. A negative CompareVersion result, where the running version is lower,
    ''' counts as an update being available. The update link opens only when it is an absolute http
    ''' or https URL and the user answers Yes.
    ''' </summary>
    Private Sub mInfoCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mInfoCheckUpdate.Click
        Dim TempWeb As fWeb = New fWeb

        TempWeb.Web.Navigate("http://software.zenmevel.com/PLM/PLM.txt")
        Application.DoEvents()

        TimerWebCount = 0
        TimerWeb.Enabled = True

        While TempWeb.Web.DocumentText = "" And TimerWebCount <= 5
            Application.DoEvents()
        End While

        TimerWeb.Enabled = False

        If TimerWebCount <= 5 Then
            Try
                Dim TempVersion As String = TempWeb.Web.Document.GetElementById("Version").InnerText
                Dim TempUrl As String = TempWeb.Web.Document.GetElementById("UpdateURL").InnerText
                Dim TempOrderUrl As String = TempWeb.Web.Document.GetElementById("OrderURL").InnerText

                ' An empty version element is reported as an error, not as no update.
                If Not TempVersion = "" Then
                    If Prg.CompareVersion(Application.ProductVersion, TempVersion) < 0 Then
                        If Not TempUrl = "" AndAlso IsWebUrl(TempUrl) Then
                            If MsgBox("An update version is available. Do you wish to get the update or get more informations on the update?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                General.OpenWithDesktop(TempUrl)
                            End If
                        Else
                            MsgBox("Update available. Error when trying to access update." & ChrW(13) & ChrW(10) & "Please visit software.zenmevel.com for update informations.")
                        End If
                    Else
                        MsgBox("No update available.")
                    End If
                Else
                    MsgBox("Error when trying to access update information." & ChrW(13) & ChrW(10) & "Please visit software.zenmevel.com for update informations.")
                End If
            Catch ex As Exception
                MsgBox("Error when trying to access update information." & ChrW(13) & ChrW(10) & "Please visit software.zenmevel.com for update informations.")
            End Try
        Else
            MsgBox("Could not connect to the update site." & ChrW(13) & ChrW(10) & "Please visit software.zenmevel.com for update informations.")
        End If

        TempWeb.Dispose()
    End Sub

    Private Sub mRegistrationInfos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim TempText As String = Prg.RegistrationInfos.TrimEnd()

        MsgBox("Registered to:" & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & TempText)
    End Sub

    Private Sub mAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAbout.Click
        fAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' The template list is rebuilt only when the setup dialog returns OK.
    ''' </summary>
    Private Sub bLabelsSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bLabelsSetup.Click
        If fLabelsSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowLabelTemplates()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close of the page setup dialog, whatever the result. It rebuilds the buttons,
    ''' applies template 0 and redraws, so the page takes the first template afterwards.
    ''' </summary>
    Private Sub bPagesSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPagesSetup.Click
        fPageSetup.ShowDialog()

        ShowDocumentTemplates()
        ApplyPageTemplate(0)
        DrawPage()
    End Sub

    Private Sub picLabelTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLabelTemplate.Click
        ' The sender is the clicked thumbnail, and its Tag holds the template index as text set by
        ' ShowLabelTemplates.
        TempCurrentLabelTemplate = Prg.LabelTemplates.Item(Val(sender.tag))

        ResetThumbBorders()
        sender.BorderStyle = BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' The button's Tag holds the template index set by ShowDocumentTemplates.
    ''' </summary>
    Private Sub bPageTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPageTemplate.Click
        ApplyPageTemplate(Val(sender.tag))
        DrawPage()
    End Sub

    ''' <summary>
    ''' Finds the label under the mouse, makes it the current label and acts by the selected mode.
    ''' "Add to Templates" copies it into the template list. "Edit" picks its nearest input. "Paint"
    ''' replaces it with a copy of the chosen template. "Fill" does that for every label. "Toggle"
    ''' flips its visibility. A click outside every label leaves all state unchanged.
    ''' </summary>
    Private Sub picPage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPage.MouseDown
        Dim TempKey As String
        Dim TempArea As Rectangle = New Rectangle(5, 5, picPage.Width - 10, picPage.Height - 10)

        ' An empty key means the point is not on any label. The same 5-pixel border as DrawPage
        ' keeps the hit-test in line with the drawing.
        TempKey = TempCurrentPage.FindLabelKey(TempArea, e.Location)

        If Not TempKey = "" Then
            TempCurrentLabel = TempCurrentPage.Labels.Item(TempKey)

            Prg.CurrentInput = Nothing

            If Not TempKey = "" Then
                Select Case comboMode.SelectedItem
                    Case "Add to Templates"
                        If Not IsNothing(TempCurrentLabel) Then
                            ' A copy is added, so later edits to the page label do not change the
                            ' new template.
                            Dim TempLabel As LabelClass = TempCurrentLabel.Clone
                            Prg.LabelTemplates.Add(TempLabel)

                            ShowLabelTemplates()
                        End If
                    Case "Edit"
                        ' The click is turned into a position within the label, and the nearest
                        ' input to that position becomes current.
                        Dim TempX As Single = TempCurrentPage.FindLabelPositionX(TempArea, e.Location)
                        Dim TempY As Single = TempCurrentPage.FindLabelPositionY(TempArea, e.Location)
                        Dim TempInput As Object = Nothing

                        TempInput = TempCurrentLabel.FindClosestInput(TempX, TempY)

                        If Not IsNothing(TempInput) Then
                            Prg.CurrentInput = TempInput
                            TempEditDotVisible = True

                            DrawLabel(TempKey, True)
                        End If
                    Case "Paint"
                        Dim TempProceed As Boolean
                        ' When no template is chosen yet but thumbnails exist, the first template
                        ' is used.
                        If IsNothing(TempCurrentLabelTemplate) And flowLabelTemplates.Controls.Count > 0 Then
                            TempCurrentLabelTemplate = Prg.LabelTemplates(0)
                        End If

                        If Not IsNothing(TempCurrentLabelTemplate) Then
                            TempProceed = True

                            If TempCurrentLabel.Modified Then
                                If MsgBox("Label has been edited, paint over the label and loose the changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    TempProceed = True
                                Else
                                    TempProceed = False
                                End If
                            End If

                            If TempProceed Then
                                Dim TempNewLabel As LabelClass

                                ' The copy takes the old label's key. Removing by key and then
                                ' adding under the same key keeps the label's place in the page's
                                ' lookup.
                                TempNewLabel = TempCurrentLabelTemplate.Clone
                                TempNewLabel.Key = TempKey

                                TempCurrentPage.Labels.Remove(TempKey)
                                TempCurrentPage.Labels.Add(TempNewLabel, TempKey)

                                ' Records the painted key, so a drag that stays on this label does
                                ' not paint it again.
                                TempPreviousLabelKey = TempKey

                                DrawLabel(TempKey)

                                ' Mark the page as modified.
                                TempCurrentPage.Modified = True
                                TempCurrentDocument.Modified = True
                            End If
                        Else
                            MsgBox("Please select a label template fisrt.")
                        End If
                    Case "Fill"
                        Dim TempModify, TempProceed As Boolean

                        TempModify = False
                        TempProceed = True
                        Dim TempNewLabel As LabelClass = Nothing

                        If IsNothing(TempCurrentLabelTemplate) And flowLabelTemplates.Controls.Count > 0 Then
                            TempCurrentLabelTemplate = Prg.LabelTemplates.Item(0)
                        End If

                        If Not IsNothing(TempCurrentLabelTemplate) Then
                            Dim TempChoice As DialogResult

                            ' When no label is modified, TempChoice keeps its default value, which
                            ' is not Cancel, so the fill goes ahead. Yes overwrites modified
                            ' labels, No keeps them, and Cancel stops the fill.
                            If TempCurrentPage.HasLabelBeenModified Then
                                TempChoice = MsgBox("Some labels have been modified, overwrite them?", MsgBoxStyle.YesNoCancel)

                                If TempChoice = Windows.Forms.DialogResult.Yes Then
                                    TempModify = True
                                Else
                                    TempModify = False
                                End If
                            End If

                            If Not TempChoice = Windows.Forms.DialogResult.Cancel Then
                                For Y As Integer = 1 To TempCurrentPage.Rows
                                    For X As Integer = 1 To TempCurrentPage.Columns
                                        ' Keys are "column,row" starting from 1, so column 3 of
                                        ' row 2 is "3,2".
                                        Dim TempNewKey As String = Format(X) & "," & Format(Y)
                                        TempNewLabel = TempCurrentPage.Labels.Item(TempNewKey)

                                        If TempNewLabel.Modified Then
                                            TempProceed = TempModify
                                        Else
                                            TempProceed = True
                                        End If

                                        If TempProceed Then
                                            TempNewLabel = TempCurrentLabelTemplate.Clone
                                            TempNewLabel.Key = TempNewKey

                                            TempCurrentPage.Labels.Remove(TempNewKey)

                                            TempCurrentPage.Labels.Add(TempNewLabel, TempNewKey)
                                        End If

                                        ' Clearing the key lets a following Paint drag paint the
                                        ' label it starts on.
                                        TempPreviousLabelKey = Nothing
                                    Next
                                Next

                                ' The whole page is redrawn once after the loop, not label by
                                ' label.
                                DrawPage()

                                ' Mark the page as modified.
                                TempCurrentPage.Modified = True
                                TempCurrentDocument.Modified = True
                            End If
                        Else
                            MsgBox("Please select a label template fisrt.")
                        End If
                    Case "Toggle"
                        ' The new state is the opposite of the clicked label's state. A drag then
                        ' sets every label it passes to that same state.
                        TempToggleMode = Not TempCurrentPage.Labels.Item(TempKey).Visible

                        TempCurrentPage.Labels.Item(TempKey).Visible = TempToggleMode

                        DrawLabel(TempKey)

                        ' Mark the page as modified.
                        TempCurrentPage.Modified = True
                        TempCurrentDocument.Modified = True
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while the left button is held, to continue a Paint or Toggle drag begun in
    ''' picPage_MouseDown. Paint skips the label painted last, so moving within one label repaints
    ''' it once. Toggle skips labels already in the chosen state.
    ''' </summary>
    Private Sub picPage_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPage.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim TempKey As String
            Dim TempArea As Rectangle = New Rectangle(5, 5, picPage.Width - 10, picPage.Height - 10)

            TempKey = TempCurrentPage.FindLabelKey(TempArea, e.Location)

            If Not TempKey = "" Then
                TempCurrentLabel = TempCurrentPage.Labels.Item(TempKey)

                Select Case comboMode.SelectedItem
                    Case "Paint"
                        If Not IsNothing(TempCurrentLabelTemplate) Then
                            If Not TempKey = TempPreviousLabelKey Then
                                Dim TempProceed As Boolean = True

                                If TempCurrentLabel.Modified Then
                                    If MsgBox("Label has been edited, paint over the label and loose the changes?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        TempProceed = True
                                    Else
                                        TempProceed = False
                                    End If
                                End If

                                If TempProceed Then
                                    Dim TempNewLabel As LabelClass

                                    TempNewLabel = TempCurrentLabelTemplate.Clone
                                    TempNewLabel.Key = TempKey

                                    TempCurrentPage.Labels.Remove(TempKey)
                                    TempCurrentPage.Labels.Add(TempNewLabel, TempKey)

                                    TempPreviousLabelKey = TempKey
                                    DrawLabel(TempKey)

                                    TempCurrentPage.Modified = True
                                    TempCurrentDocument.Modified = True
                                End If
                            End If
                        End If
                    Case "Toggle"
                        If TempCurrentPage.Labels.Item(TempKey).Visible <> TempToggleMode Then
                            TempCurrentPage.Labels.Item(TempKey).Visible = TempToggleMode

                            DrawLabel(TempKey)
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies a typed zoom when Enter is pressed. The zoom is clamped to 0.25 to 5, so "10"
    ''' becomes 5, and "0.1" or text with no number becomes 0.25. At zoom 2 and a 650-pixel base,
    ''' the preview is 1300 wide, with height from the paper's aspect ratio.
    ''' </summary>
    Private Sub comboZoom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboZoom.KeyPress
        If e.KeyChar = vbCr Then
            Dim TempZoom As Single = Val(comboZoom.Text)

            If TempZoom < 0.25 Then
                TempZoom = 0.25
            End If

            If TempZoom > 5 Then
                TempZoom = 5
            End If

            picPage.Width = TempPicPageWidth * TempZoom
            picPage.Height = (TempCurrentDocument.PageSettings.PaperSize.Height / TempCurrentDocument.PageSettings.PaperSize.Width) * picPage.Width
            ' Landscape swaps the two, as in ApplyPageTemplate.
            If TempCurrentDocument.PageSettings.Landscape Then picPage.Size = New Size(picPage.Height, picPage.Width)

            DrawPage()

            ' The clamped value is written back in invariant form, so Val reads it the same way
            ' next time.
            comboZoom.Text = TempZoom.ToString(Globalization.CultureInfo.InvariantCulture)

            ' The default zoom is saved with the settings on exit and used by ApplyPageTemplate
            ' for sizing.
            Prg.DefaultZoom = TempZoom
        End If
    End Sub

    ''' <summary>
    ''' A zoom chosen from the list is applied as it stands, with no clamping. The size is computed
    ''' as in comboZoom_KeyPress, then the page is redrawn.
    ''' </summary>
    Private Sub comboZoom_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboZoom.SelectedIndexChanged
        picPage.Width = TempPicPageWidth * Val(comboZoom.SelectedItem)
        picPage.Height = (TempCurrentDocument.PageSettings.PaperSize.Height / TempCurrentDocument.PageSettings.PaperSize.Width) * picPage.Width
        If TempCurrentDocument.PageSettings.Landscape Then picPage.Size = New Size(picPage.Height, picPage.Width)

        DrawPage()

        Prg.DefaultZoom = Val(comboZoom.SelectedItem)
    End Sub

    Private Sub stripAutoUPC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles stripAutoUPC.Click
        ' The start number comes from the toolbar box through Val, so text with no number gives 0.
        TempCurrentPage.AutoUPC(Val(striptUpcStart.Text))
        DrawPage()
    End Sub

    Private Sub comboZoom_GotFocus(sender As Object, e As System.EventArgs) Handles comboZoom.GotFocus
        ' While the zoom box has focus, keys go to it and not to label navigation. The LostFocus
        ' handlers turn label keys back on.
        TempPreviewKeyEnabled = False
    End Sub

    Private Sub comboZoom_LostFocus(sender As Object, e As System.EventArgs) Handles comboZoom.LostFocus
        TempPreviewKeyEnabled = True
    End Sub

    Private Sub comboMode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboMode.GotFocus
        TempPreviewKeyEnabled = False
    End Sub

    Private Sub comboMode_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboMode.LostFocus
        TempPreviewKeyEnabled = True
    End Sub

    Private Sub striptUpcStart_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles striptUpcStart.GotFocus
        TempPreviewKeyEnabled = False
    End Sub

    Private Sub striptUpcStart_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles striptUpcStart.LostFocus
        TempPreviewKeyEnabled = True
    End Sub

    ''' <summary>
    ''' Sets the preview cursor for the mode: an I-beam for Edit, a cross for Paint and Fill, the
    ''' default for others. Focus then moves to the page panel, so comboMode's LostFocus turns label
    ''' keys back on.
    ''' </summary>
    Private Sub comboMode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboMode.SelectedIndexChanged
        Select Case comboMode.SelectedItem
            Case "Edit"
                picPage.Cursor = Cursors.IBeam
            Case "Paint", "Fill"
                picPage.Cursor = Cursors.Cross
            Case Else
                picPage.Cursor = Cursors.Default
        End Select

        flowPicPage.Focus()
    End Sub

    ''' <summary>
    ''' Taking focus away from the toolbar controls turns label keys back on through their
    ''' LostFocus. The page panel takes it, not a button, which Mono clicks when Space is let go.
    ''' </summary>
    Private Sub picPage_Click(sender As System.Object, e As System.EventArgs) Handles picPage.Click
        flowPicPage.Focus()
    End Sub

    Private Sub flowPicPage_Click(sender As Object, e As System.EventArgs) Handles flowPicPage.Click
        flowPicPage.Focus()
    End Sub

    ''' <summary>
    ''' Makes the input dot blink. Each tick flips the phase, then either redraws the label with the
    ''' dot or refreshes picPage, which repaints the bitmap without the dot drawn on the control's
    ''' surface. Nothing happens unless a label and an input are current.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        TempEditDotVisible = Not TempEditDotVisible

        If Not IsNothing(TempCurrentLabel) Then
            If Not IsNothing(Prg.CurrentInput) Then
                If Not TempCurrentLabel.Key = "" Then
                    If TempEditDotVisible Then
                        DrawLabel(TempCurrentLabel.Key, True)
                    Else
                        picPage.Refresh()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each tick adds one to the counter that the web wait loops check.
    ''' </summary>
    Private Sub TimerWeb_Tick(sender As System.Object, e As System.EventArgs) Handles TimerWeb.Tick
        TimerWebCount = TimerWebCount + 1
    End Sub

    Private Function IsWebUrl(ByVal TempUrl As String) As Boolean
        Dim TempUri As Uri = Nothing

        Return Uri.TryCreate(TempUrl, UriKind.Absolute, TempUri) AndAlso (TempUri.Scheme = Uri.UriSchemeHttp OrElse TempUri.Scheme = Uri.UriSchemeHttps)
    End Function
End Class
