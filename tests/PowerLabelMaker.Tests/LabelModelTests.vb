''' <summary>
''' The label model: templates and documents written and read back, and the page and barcode rules
''' the page jobs rest on.
''' </summary>
Public Class LabelModelTests
    Public Sub New()
        StartProgram()
    End Sub

    ''' <summary>
    ''' A label with one shape of every kind, its UPC linked to its UPC text.
    ''' </summary>
    Private Function MakeLabel() As LabelClass
        Dim TempLabel As New LabelClass
        Dim TempUPC As New UPCClass
        Dim TempUPCText As New UPCTextClass
        Dim TempText As New TextClass
        Dim TempInput As New InputTextClass
        Dim TempCircle As New CircleClass
        TempLabel.Key = "2,3"
        TempLabel.Background.Gradient.StartColor = Color.Red
        TempLabel.Background.Gradient.Transparency2 = 40
        TempCircle.Border = New Pen(Color.FromArgb(128, 0, 0, 255), 3)
        TempCircle.Position = New Point(50, 60)
        TempText.Value = "Hello"
        TempText.Font = New Font("Arial", 14)
        TempText.Alignment = StringAlignment.Far
        TempInput.Position = New Point(200, 100)
        TempUPC.Value = "12345"
        TempUPC.UPCTextObject = TempUPCText
        TempLabel.Shapes.Add(TempCircle)
        TempLabel.Shapes.Add(New RectangleClass)
        TempLabel.Shapes.Add(New TriangleClass)
        TempLabel.Shapes.Add(TempText)
        TempLabel.Shapes.Add(TempInput)
        TempLabel.InputTexts.Add(TempInput)
        TempLabel.Shapes.Add(TempUPC)
        TempLabel.Shapes.Add(TempUPCText)
        Return TempLabel
    End Function

    <Fact>
    Public Sub TemplatesComeBackFromTheirList()
        Dim TempList As New List(Of String)
        Dim TempLoaded As New ProgramClass
        Prg.BackgroundTemplates.Add(New BackgroundClass)
        Prg.LabelTemplates.Add(MakeLabel())
        Prg.SaveTemplates(TempList)
        TempLoaded.LoadTemplates(TempList)

        Dim TempLabel As LabelClass = TempLoaded.LabelTemplates(0)
        Assert.Equal(1, TempLoaded.BackgroundTemplates.Count)
        Assert.Equal({"Circle", "Rectangle", "Triangle", "Text", "Input Text", "UPC", "UPC Text"}, TempLabel.GetShapeNames.ToArray)
        Assert.Equal("2,3", TempLabel.Key)
        Assert.Equal(Color.Red.ToArgb, TempLabel.Background.Gradient.StartColor.ToArgb)
        Assert.Equal(40.0F, TempLabel.Background.Gradient.Transparency2)
        ' The border block, the font block and the linked UPC text come back.
        Assert.Equal(New Point(50, 60), TempLabel.Shapes(1).Position)
        Assert.Equal(3.0F, TempLabel.Shapes(1).Border.Width)
        Assert.Equal(Color.FromArgb(128, 0, 0, 255).ToArgb, TempLabel.Shapes(1).Border.Color.ToArgb)
        Assert.Equal("Hello", TempLabel.Shapes(4).Value)
        Assert.Equal(14.0F, TempLabel.Shapes(4).Font.Size)
        Assert.Equal(StringAlignment.Far, TempLabel.Shapes(4).Alignment)
        Assert.Same(TempLabel.Shapes(5), TempLabel.InputTexts(0))
        Assert.Equal("12345", TempLabel.Shapes(6).Value)
        Assert.Same(TempLabel.Shapes(7), TempLabel.Shapes(6).UPCTextObject)
    End Sub

    <Fact>
    Public Sub DocumentComesBackWithPagesAndLabels()
        Dim TempList As New List(Of String)
        Dim TempDocument As New DocumentClass
        Dim TempLoaded As New DocumentClass
        Dim TempPage As PageClass = TempDocument.Pages(1)
        TempPage.Labels.Remove("3,12")
        TempPage.Labels.Add(MakeLabel(), "3,12")
        TempPage.Labels("3,12").Key = "3,12"
        TempPage.Labels("1,1").Visible = False
        TempPage.ColumnSpacing = 1.5
        ' Numbers are written the same way when the user's culture has a decimal comma.
        Dim TempCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        TempDocument.SaveToList(TempList, True)
        Threading.Thread.CurrentThread.CurrentCulture = TempCulture
        TempLoaded.LoadFromList(TempList, 1)

        TempPage = TempLoaded.Pages(1)
        Assert.Equal(48, TempPage.Labels.Count)
        Assert.False(TempPage.Labels("1,1").Visible)
        Assert.Equal(7, TempPage.Labels("3,12").Shapes.Count)
        Assert.Equal(1.5F, TempPage.ColumnSpacing)
        ' A copied document keeps its labels under their keys.
        Assert.Equal(7, TempLoaded.Clone.Pages(1).Labels("3,12").Shapes.Count)
    End Sub

    ''' <summary>
    ''' The page draws the label's shapes: the red background and the bars of the barcode.
    ''' </summary>
    <Fact>
    Public Sub PrintedPageShowsTheShapes()
        Dim TempPage As New PageClass
        Dim TempLabel As LabelClass = MakeLabel()
        Dim TempBitmap As New Bitmap(850, 1100)
        TempPage.Columns = 1
        TempPage.Rows = 1
        TempLabel.Key = "1,1"
        TempLabel.Shapes(6).Position = New Point(300, 150)
        TempLabel.Shapes(6).Size = New Size(150, 80)
        TempPage.Labels.Add(TempLabel, "1,1")
        TempPage.PrintPage(Graphics.FromImage(TempBitmap), New Rectangle(0, 0, 800, 440), False)

        TempBitmap.Save(TestFolder & "page.png")
        Assert.True(TempBitmap.GetPixel(20, 400).R > 200 And TempBitmap.GetPixel(20, 400).G < 100)
        Dim TempDark As Integer = 0
        For TempX As Integer = 460 To 640
            If TempBitmap.GetPixel(TempX, 300).GetBrightness < 0.3 Then TempDark += 1
        Next
        Assert.InRange(TempDark, 40, 140)

        ' A hidden label is a white cell of its own size.
        TempLabel.Visible = False
        TempBitmap = New Bitmap(850, 1100)
        TempPage.PrintPage(Graphics.FromImage(TempBitmap), New Rectangle(0, 0, 800, 440), False)
        Assert.Equal(Color.White.ToArgb, TempBitmap.GetPixel(20, 400).ToArgb)
        Assert.Equal(0, TempBitmap.GetPixel(20, 600).A)
    End Sub

    ''' <summary>
    ''' Arrows and Space leave a label through its neighbours: left and right wrap to the row
    ''' before or after, top and bottom to the column before or after, and the corners end there.
    ''' </summary>
    <Fact>
    Public Sub NeighboursWrapAtTheGridEdges()
        Dim TempPage As New PageClass
        TempPage.GenerateLabels()
        Assert.Equal("4,1", TempPage.GetLabelLeft(TempPage.Labels("1,2")).Key)
        Assert.Null(TempPage.GetLabelLeft(TempPage.Labels("1,1")))
        Assert.Equal("1,2", TempPage.GetLabelRight(TempPage.Labels("4,1")).Key)
        Assert.Null(TempPage.GetLabelRight(TempPage.Labels("4,12")))
        Assert.Equal("1,12", TempPage.GetLabelTop(TempPage.Labels("2,1")).Key)
        Assert.Equal("2,1", TempPage.GetLabelBottom(TempPage.Labels("1,12")).Key)
        ' A point in the gap between two labels is on no label.
        TempPage.ColumnSpacing = 10
        Assert.Equal("", TempPage.FindLabelKey(New Rectangle(0, 0, 403, 1200), New Point(98, 50)))
        Assert.Equal("2,1", TempPage.FindLabelKey(New Rectangle(0, 0, 403, 1200), New Point(104, 50)))
    End Sub

    ''' <summary>
    ''' Eleven digits get their check digit; the bars are the UPC-A modules between guard bars and
    ''' white margins, 4 + 95 + 4 of them.
    ''' </summary>
    <Fact>
    Public Sub BarcodeGetsItsCheckDigitAndGuardBars()
        Dim TempUPC As New UPCClass
        TempUPC.UPCTextObject = New UPCTextClass
        TempUPC.Value = "05333476829"
        TempUPC.DrawShape(Graphics.FromImage(New Bitmap(200, 100)))
        Dim TempBits As String = GetPrivate(TempUPC, "UPCBits")

        Assert.Equal("053334768290", TempUPC.UPCTextObject.Value)
        Assert.Equal(103, TempBits.Length)
        Assert.StartsWith("0000101" & "0001101", TempBits)
        Assert.Equal("01010", TempBits.Substring(49, 5))
        Assert.EndsWith("1110010" & "1010000", TempBits)
    End Sub

    ''' <summary>
    ''' The printed number loses its check digit, then its leading zeros, as the View menu says.
    ''' </summary>
    <Fact>
    Public Sub BarcodeTextDropsCheckDigitAndLeadingZeros()
        Dim TempText As New UPCTextClass
        Dim TempDark As New List(Of Integer)
        TempText.Value = "003334768290"
        TempText.Position = New Point(150, 20)
        TempText.Size = New Size(300, 40)
        For Each TempShow As Boolean() In {New Boolean() {True, True}, New Boolean() {False, True}, New Boolean() {False, False}}
            Dim TempBitmap As New Bitmap(300, 40)
            Prg.ShowCRC = TempShow(0)
            Prg.ShowLeadingZeros = TempShow(1)
            TempText.DrawShape(Graphics.FromImage(TempBitmap))
            TempDark.Add(Enumerable.Range(0, 300 * 40).Count(Function(TempPixel) TempBitmap.GetPixel(TempPixel Mod 300, TempPixel \ 300).A > 128))
        Next
        Assert.True(TempDark(0) > TempDark(1) And TempDark(1) > TempDark(2))
    End Sub
End Class
