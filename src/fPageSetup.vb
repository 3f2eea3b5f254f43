''' <summary>
''' Editor of the page templates. It works on copies, so Cancel leaves Prg.DocumentTemplates as they
''' were, and OK stores the copies.
''' </summary>
Public Class fPageSetup

    ''' <summary>
    ''' Each entry is a clone of one project template, in the same order as the rows of
    ''' listTemplates, so a row's index is also its index here. OK moves these objects into
    ''' Prg.DocumentTemplates without copying them again.
    ''' </summary>
    Public TempWorkDocuments As New List(Of DocumentClass)
    ''' <summary>
    ''' This is the work copy shown in the fields, or Nothing when no row is selected;
    ''' Fields_ValueChanged and DrawPreview skip their work on Nothing.
    ''' </summary>
    Public TempCurrentDocument As DocumentClass = Nothing
    ''' <summary>
    ''' True while the fields are filled from a template, so their change events store nothing.
    ''' </summary>
    Private Loading As Boolean = False

    Private Sub fPageSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TempWorkDocuments.Clear()
        For Each TempDocument As DocumentClass In Prg.DocumentTemplates
            TempWorkDocuments.Add(TempDocument.Clone(False))
        Next
        ' With no templates the index test in ShowPageTemplates fails, so the form opens with its
        ' groups disabled and a blank preview.
        ShowPageTemplates(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the list, one line per template such as "PDF / 4 x 12", and selects TempIndex.
    ''' </summary>
    Private Sub ShowPageTemplates(ByVal TempIndex As Integer)
        listTemplates.Items.Clear()
        For Each TempDocument As DocumentClass In TempWorkDocuments
            listTemplates.Items.Add(TempDocument.PrinterSettings.PrinterName & " / " & Format(TempDocument.Columns) & " x " & Format(TempDocument.Rows))
        Next
        ' Items.Clear drops the selection, so the current document is reset here. Setting
        ' SelectedIndex below fires listTemplates_SelectedIndexChanged, which picks the document
        ' again.
        TempCurrentDocument = Nothing
        groupGrid.Enabled = TempWorkDocuments.Count > 0
        groupMargins.Enabled = groupGrid.Enabled
        bPrinterSetup.Enabled = groupGrid.Enabled
        bCalibration.Enabled = groupGrid.Enabled
        ' An out-of-range index leaves nothing selected, for example index 0 after the last
        ' template is deleted.
        If TempIndex < TempWorkDocuments.Count Then listTemplates.SelectedIndex = TempIndex
        DrawPreview()
    End Sub

    Private Sub listTemplates_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listTemplates.SelectedIndexChanged
        ' The event also fires with -1 when the list is cleared.
        If listTemplates.SelectedIndex < 0 Then Exit Sub
        TempCurrentDocument = TempWorkDocuments.Item(listTemplates.SelectedIndex)
        ' Each assignment below raises ValueChanged. Without Loading, setting numColumns would
        ' write the previous template's rows, spacing and margins into this one. A stored value
        ' outside a control's Minimum to Maximum range makes setting Value throw.
        Loading = True
        numColumns.Value = TempCurrentDocument.Columns
        numRows.Value = TempCurrentDocument.Rows
        numColumnSpacing.Value = TempCurrentDocument.ColumnSpacing
        numRowSpacing.Value = TempCurrentDocument.RowSpacing
        numMarginLeft.Value = TempCurrentDocument.PageSettings.Margins.Left
        numMarginTop.Value = TempCurrentDocument.PageSettings.Margins.Top
        numMarginRight.Value = TempCurrentDocument.PageSettings.Margins.Right
        numMarginBottom.Value = TempCurrentDocument.PageSettings.Margins.Bottom
        Loading = False
        DrawPreview()
    End Sub

    Private Sub Fields_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numColumns.ValueChanged, numRows.ValueChanged, numColumnSpacing.ValueChanged, numRowSpacing.ValueChanged, numMarginLeft.ValueChanged, numMarginTop.ValueChanged, numMarginRight.ValueChanged, numMarginBottom.ValueChanged
        If Loading Or IsNothing(TempCurrentDocument) Then Exit Sub
        ' Any single change writes all eight fields back, so the document always matches every
        ' box.
        TempCurrentDocument.Columns = numColumns.Value
        TempCurrentDocument.Rows = numRows.Value
        TempCurrentDocument.ColumnSpacing = numColumnSpacing.Value
        TempCurrentDocument.RowSpacing = numRowSpacing.Value
        ' Printing.Margins takes left, right, top, bottom, which is not the order of the boxes.
        TempCurrentDocument.PageSettings.Margins = New Printing.Margins(numMarginLeft.Value, numMarginRight.Value, numMarginTop.Value, numMarginBottom.Value)
        ' The row text is replaced in place, so the selection and TempCurrentDocument stay as they
        ' are. ShowPageTemplates would reset both.
        listTemplates.Items(listTemplates.SelectedIndex) = TempCurrentDocument.PrinterSettings.PrinterName & " / " & Format(TempCurrentDocument.Columns) & " x " & Format(TempCurrentDocument.Rows)
        DrawPreview()
    End Sub

    ''' <summary>
    ''' Draws the paper scaled into the picture, and the label grid inside its margins. Paper,
    ''' margins and spacing are in hundredths of an inch and take the same scale.
    ''' </summary>
    Private Sub DrawPreview()
        Dim TempBitmap As New Bitmap(picPreview.Width, picPreview.Height)
        Dim TempGraphics As Graphics = Graphics.FromImage(TempBitmap)
        TempGraphics.Clear(Color.White)
        If Not IsNothing(TempCurrentDocument) Then
            Dim TempPage As New PageClass
            Dim TempPaper As Rectangle = General.PaperBounds(TempCurrentDocument.PageSettings)
            ' The smaller ratio fits the whole sheet. For example, a 203 by 263 picture and 850 by
            ' 1100 paper give Min(200 / 850, 260 / 1100), about 0.235. The 3 spare pixels keep the
            ' gray border's right and bottom edges inside the bitmap.
            Dim TempScale As Single = Math.Min((picPreview.Width - 3) / TempPaper.Width, (picPreview.Height - 3) / TempPaper.Height)
            Dim TempMargins As Printing.Margins = TempCurrentDocument.PageSettings.Margins
            ' The counts are used as they are; only the lengths are scaled.
            TempPage.Columns = TempCurrentDocument.Columns
            TempPage.Rows = TempCurrentDocument.Rows
            TempPage.ColumnSpacing = TempCurrentDocument.ColumnSpacing * TempScale
            TempPage.RowSpacing = TempCurrentDocument.RowSpacing * TempScale
            TempGraphics.DrawRectangle(Pens.Gray, 0, 0, TempPaper.Width * TempScale, TempPaper.Height * TempScale)
            ' The grid area is the paper less its margins. For example, 850 wide with 25 on each
            ' side leaves 800, times the scale.
            TempPage.PrintPagePreview(TempGraphics, New Rectangle(TempMargins.Left * TempScale, TempMargins.Top * TempScale, (TempPaper.Width - TempMargins.Left - TempMargins.Right) * TempScale, (TempPaper.Height - TempMargins.Top - TempMargins.Bottom) * TempScale))
        End If
        ' Only the Graphics is disposed; the bitmap stays on as the picture's image.
        TempGraphics.Dispose()
        picPreview.Image = TempBitmap
    End Sub

    Private Sub mAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAddPage.Click
        TempWorkDocuments.Add(New DocumentClass)
        ' The new template is the last row, so selecting Count - 1 opens it for editing.
        ShowPageTemplates(TempWorkDocuments.Count - 1)
    End Sub

    Private Sub mDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDeletePage.Click
        If Not IsNothing(TempCurrentDocument) Then
            ' Remove matches by reference, and then the first remaining template is selected.
            TempWorkDocuments.Remove(TempCurrentDocument)
            ShowPageTemplates(0)
        End If
    End Sub

    Private Sub bPrinterSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrinterSetup.Click
        ' The dialog gets the work copy itself, not a clone. After OK the list is rebuilt on the
        ' same row to show the printer name and grid.
        fPrintSettings.TempCurrentDocument = TempCurrentDocument
        If fPrintSettings.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowPageTemplates(listTemplates.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Prints the calibration sheet to the template's printer and paper. Its marks measure from
    ''' the paper's edges, so it is drawn over the whole page.
    ''' </summary>
    Private Sub bCalibration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCalibration.Click
        Dim TempDoc As New Printing.PrintDocument

        TempDoc.PrinterSettings = TempCurrentDocument.PrinterSettings
        TempDoc.DefaultPageSettings = TempCurrentDocument.PageSettings

        ' The handler never sets HasMorePages, so one page prints.
        AddHandler TempDoc.PrintPage, AddressOf PrintCalibrationPage

        TempDoc.Print()
    End Sub

    Private Sub PrintCalibrationPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim TempPage As New PageClass
        ' Mono draws text on a printer page as if Display units were points; in points scaled to
        ' hundredths of an inch, text and lines meet.
        ev.Graphics.PageUnit = GraphicsUnit.Point
        ' One point is 1/72 inch, so at 0.72 a coordinate of 100 becomes 72 points, which is one
        ' inch.
        ev.Graphics.ScaleTransform(0.72, 0.72)
        TempPage.PrintCalibration(ev.Graphics, General.PaperBounds(ev.PageSettings))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Prg.DocumentTemplates.Clear()
        ' The project now holds these work copies. Cancel simply drops them.
        Prg.DocumentTemplates.AddRange(TempWorkDocuments)
        ' The flag tells the rest of the program the page templates need saving.
        Prg.PrinterTemplatesModified = True

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
