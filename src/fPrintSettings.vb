''' <summary>
''' Dialog for choosing a printer and its page format, resolution, paper source, orientation and
''' color mode for TempCurrentDocument, which the caller must set before the form loads. Loading
''' fills the printer list and selects the document's printer. Each printer change refills the three
''' setting lists through General helpers and preselects an entry in each list. The handler also
''' shows the printer's port, status and location. Nothing is written back until OK, which copies
''' the chosen entries into the document's PrinterSettings and PageSettings by list index. Cancel
''' only closes the form with a Cancel result.
''' </summary>
Public Class fPrintSettings
    Public TempCurrentDocument As DocumentClass

    Private Sub fPrintSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Application.UseWaitCursor = True
        SplitContainer1.Visible = False
        ' The form is shown before the printer list is built, and the split container is hidden
        ' until the selection below has filled every list.
        Me.Show()

        comboPrinters.DataSource = General.GetPrinterNames()
        ' Selecting the document's printer raises SelectedIndexChanged, which fills the format,
        ' resolution and source lists for that printer.
        comboPrinters.SelectedItem = TempCurrentDocument.PrinterSettings.PrinterName

        SplitContainer1.Visible = True
        Application.UseWaitCursor = False
    End Sub

    Private Sub comboPrinters_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboPrinters.SelectedIndexChanged
        Me.Cursor = Cursors.AppStarting
        groupSettings.Enabled = False
        comboPageFormats.Items.Clear()
        comboResolutions.Items.Clear()
        comboSources.Items.Clear()
        tInfos.Text = ""

        ' Lets the cleared lists, disabled group and cursor repaint before the printer queries
        ' below run.
        Application.DoEvents()

        Dim tmpString As String
        Dim tmpStringList As List(Of String)


        tmpStringList = General.GetPrinterPageFormats(comboPrinters.SelectedItem, "[name] ([x]"" x [y]"")")
        General.FillListBoxWithList(tmpStringList, comboPageFormats, False)
        ' Builds the same text as the "[name] ([x]"" x [y]"")" pattern, with paper sizes converted
        ' from hundredths of an inch. A paper 850 by 1100 named Letter gives Letter (8.5" x 11").
        comboPageFormats.SelectedItem = TempCurrentDocument.PageSettings.PaperSize.PaperName & " (" & Format(TempCurrentDocument.PageSettings.PaperSize.Width / 100, "") & """ x " & Format(TempCurrentDocument.PageSettings.PaperSize.Height / 100, "") & """)"
        ' For each list, the selection falls back in this order: the document's current value,
        ' then the printer's default, then the first entry. The list stays unselected only when it
        ' is empty.
        If comboPageFormats.SelectedIndex = -1 Then comboPageFormats.SelectedItem = General.GetDefaultPrinterPageFormat(comboPrinters.SelectedItem, "[name] ([x]"" x [y]"")")
        If comboPageFormats.SelectedIndex = -1 And comboPageFormats.Items.Count > 0 Then comboPageFormats.SelectedIndex = 0

        tmpStringList = General.GetPrinterResolutions(comboPrinters.SelectedItem, "[x] x [y]")
        General.FillListBoxWithList(tmpStringList, comboResolutions, False)
        ' Resolution text follows the "[x] x [y]" pattern, so 600 by 600 becomes "600 x 600".
        comboResolutions.SelectedItem = TempCurrentDocument.PageSettings.PrinterResolution.X.ToString & " x " & TempCurrentDocument.PageSettings.PrinterResolution.Y.ToString
        If comboResolutions.SelectedIndex = -1 Then comboResolutions.SelectedItem = General.GetDefaultPrinterResolution(comboPrinters.SelectedItem, "[x] x [y]")
        If comboResolutions.SelectedIndex = -1 And comboResolutions.Items.Count > 0 Then comboResolutions.SelectedIndex = 0

        tmpStringList = General.GetPrinterSources(comboPrinters.SelectedItem)
        General.FillListBoxWithList(tmpStringList, comboSources, False)
        comboSources.SelectedItem = TempCurrentDocument.PageSettings.PaperSource.SourceName
        If comboSources.SelectedIndex = -1 Then comboSources.SelectedItem = General.GetDefaultPrinterSource(comboPrinters.SelectedItem)
        If comboSources.SelectedIndex = -1 And comboSources.Items.Count > 0 Then comboSources.SelectedIndex = 0

        If TempCurrentDocument.PageSettings.Landscape = False Then
            radioVertical.Checked = True
        Else
            radioHorizontal.Checked = True
        End If

        ' When the printer does not print in color, the box is disabled and checked, so OK then
        ' stores True for both color settings.
        If General.IsPrinterColor(comboPrinters.SelectedItem) Then
            checkColor.Enabled = True
            checkColor.Checked = TempCurrentDocument.PrintInColor
        Else
            checkColor.Enabled = False
            checkColor.Checked = True
        End If

        Dim tmpPrinterInfo As GeneralClass.PRINTER_INFO_2
        tmpString = ""

        tmpPrinterInfo = General.GetPrinterInfo(comboPrinters.SelectedItem)
        tmpString += "Port: " & tmpPrinterInfo.pPortName & vbCrLf
        tmpString += "Status: " & Format(tmpPrinterInfo.Status, "") & vbCrLf
        If tmpPrinterInfo.DefaultPriority = 0 Then
            tmpString += "Default: Yes" & vbCrLf
        Else
            tmpString += "Default: No" & vbCrLf
        End If

        tmpString += "Location: " & tmpPrinterInfo.pLocation & vbCrLf
        tmpString += "Print Processor: " & tmpPrinterInfo.pPrintProcessor & vbCrLf
        tmpString += "Server Name: " & tmpPrinterInfo.pServerName & vbCrLf

        tInfos.Text = tmpString

        Me.Cursor = Cursors.Default
        groupSettings.Enabled = True
    End Sub

    ''' <summary>
    ''' The lists are filled in the order of the printer's PaperSizes, PrinterResolutions and
    ''' PaperSources, so each selected index picks its item there.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The printer name is written to both settings objects so that the page settings refer to
        ' the chosen printer.
        TempCurrentDocument.PrinterSettings.PrinterName = comboPrinters.SelectedItem
        TempCurrentDocument.PageSettings.PrinterSettings.PrinterName = comboPrinters.SelectedItem
        TempCurrentDocument.PageSettings.PaperSize = TempCurrentDocument.PrinterSettings.PaperSizes(comboPageFormats.SelectedIndex)
        TempCurrentDocument.PageSettings.PrinterResolution = TempCurrentDocument.PrinterSettings.PrinterResolutions(comboResolutions.SelectedIndex)
        ' The PDF printer has no sources, so the list can stay empty.
        If comboSources.SelectedIndex > -1 Then TempCurrentDocument.PageSettings.PaperSource = TempCurrentDocument.PrinterSettings.PaperSources(comboSources.SelectedIndex)
        ' Landscape follows the horizontal radio button, and vertical means portrait.
        TempCurrentDocument.PageSettings.Landscape = radioHorizontal.Checked
        TempCurrentDocument.PrintInColor = checkColor.Checked
        TempCurrentDocument.PageSettings.Color = checkColor.Checked
        ' Setting DialogResult tells the caller of ShowDialog that TempCurrentDocument now holds
        ' the new settings.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The document is left unchanged, because only OK copies values into it.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
