''' <summary>
''' Holds a grid document's layout (column and row counts, spacing), its printer and page settings
''' and its pages, and moves all of it to and from a list of text lines. Each value is written as a
''' bracketed tag line followed by one value line, and "[EndDocument]" closes the document.
''' LoadFromList rebuilds the pages from "[StartPage]" sections, which PageClass reads. CopyTo and
''' Clone copy settings, and optionally page clones, into another instance.
''' </summary>
Public Class DocumentClass
    Public Name As String = "PLM Document"
    Public FileName As String = ""
    Public Modified As Boolean = False

    'Document dimensions
    Private _Columns As Integer = 4
    Private _Rows As Integer = 12
    ''' <summary>
    ''' Setting Columns or Rows changes only this object; pages already in Pages keep the counts
    ''' they were built with.
    ''' </summary>
    Public Property Columns() As Integer
        Get
            Return _Columns
        End Get
        Set(ByVal value As Integer)
            _Columns = value
        End Set
    End Property
    Public Property Rows() As Integer
        Get
            Return _Rows
        End Get
        Set(ByVal value As Integer)
            _Rows = value
        End Set
    End Property
    Public ColumnSpacing As Single = 1.0F
    Public RowSpacing As Single = 1.0F

    'The pages in this document
    Public Pages As New Collection

    Private LabelWidth As Single
    Private LabelHeight As Single

    Public PrinterSettings As New System.Drawing.Printing.PrinterSettings
    Public PageSettings As New System.Drawing.Printing.PageSettings


    Public PrinterResolutionIdx As Integer = 0
    Public PrintInColor As Boolean = True

    ''' <summary>
    ''' Every new document starts with exactly one page built from the defaults, which is 4 columns
    ''' by 12 rows with spacing 1.0.
    ''' </summary>
    Public Sub New()
        Dim TempPage As PageClass

        Pages.Clear()
        TempPage = New PageClass
        TempPage.Columns = Columns
        TempPage.Rows = Rows
        TempPage.ColumnSpacing = ColumnSpacing
        TempPage.RowSpacing = RowSpacing
        TempPage.GenerateLabels()
        Pages.Add(TempPage)
    End Sub

    ''' <summary>
    ''' The new document comes from New, so when TempCopyAll is False it keeps its own single
    ''' default page rather than copies of this document's pages.
    ''' </summary>
    Public Function Clone(Optional ByVal TempCopyAll As Boolean = True) As DocumentClass
        Dim NewDocument As New DocumentClass

        CopyTo(NewDocument, TempCopyAll)
        Return NewDocument
    End Function

    ''' <summary>
    ''' Page and printer settings are copied with Clone, so later changes to the target's settings
    ''' do not reach this document's settings objects.
    ''' </summary>
    Public Sub CopyTo(ByRef TempObject As DocumentClass, Optional ByVal TempCopyAll As Boolean = True)
        Dim TempPage As PageClass
        TempObject.Columns = _Columns
        TempObject.ColumnSpacing = ColumnSpacing
        TempObject.LabelHeight = LabelHeight
        TempObject.LabelWidth = LabelWidth
        TempObject.Name = Name
        TempObject.PageSettings = PageSettings.Clone
        TempObject.PrinterSettings = PrinterSettings.Clone
        TempObject.Rows = _Rows
        TempObject.RowSpacing = RowSpacing
        TempObject.PrinterResolutionIdx = PrinterResolutionIdx
        TempObject.PrintInColor = PrintInColor

        If TempCopyAll = True Then
            TempObject.Pages.Clear()
            For Each TempPage In Pages
                TempObject.Pages.Add(TempPage.Clone)
            Next
        End If
    End Sub

    Public Function LoadFromList(ByRef TempList As List(Of String), ByVal TempStartIdx As Integer) As Integer
        Dim TempLine As String = ""
        Dim TempStr() As String
        Dim TempIdx As Integer = TempStartIdx
        Dim NewPage As PageClass

        Pages.Clear()
        NewPage = Nothing

        ' After each tag the index points at its value line, and that line is read again as the
        ' next tag and falls through Select Case, as any unknown tag does. For example, with
        ' ["[Columns]","6","[EndDocument]"] from 0, Columns becomes 6, "6" is skipped, and 2 is
        ' returned. The list must contain "[EndDocument]", or indexing runs past its end.
        Do
            TempLine = TempList(TempIdx)
            TempIdx += 1
            Select Case TempLine
                Case "[Columns]"
                    _Columns = Val(TempList(TempIdx))
                Case "[Rows]"
                    _Rows = Val(TempList(TempIdx))
                Case "[Margins]"
                    TempStr = TempList(TempIdx).Split(","c)
                    PageSettings.Margins.Left = TempStr(0)
                    PageSettings.Margins.Top = TempStr(1)
                    PageSettings.Margins.Right = TempStr(2)
                    PageSettings.Margins.Bottom = TempStr(3)
                Case "[ColumnSpacing]"
                    ColumnSpacing = Val(TempList(TempIdx))
                Case "[RowSpacing]"
                    RowSpacing = Val(TempList(TempIdx))
                Case "[LabelWidth]"
                    LabelWidth = Val(TempList(TempIdx))
                Case "[LabelHeight]"
                    LabelHeight = Val(TempList(TempIdx))
                Case "[StartPage]"
                    ' The page takes the current _Columns and _Rows, so those tags must come
                    ' before "[StartPage]", as SaveToList writes them. PageClass.LoadFromList
                    ' returns the index where this loop resumes.
                    NewPage = New PageClass
                    NewPage.Columns = _Columns
                    NewPage.Rows = _Rows
                    NewPage.GenerateLabels()
                    TempIdx = NewPage.LoadFromList(TempList, TempIdx)
                    Pages.Add(NewPage)
                Case "[PrinterName]"
                    PrinterSettings.PrinterName = TempList(TempIdx)
                    PageSettings.PrinterSettings.PrinterName = TempList(TempIdx)
                Case "[PaperSizeRawKind]"
                    PageSettings.PaperSize.RawKind = Val(TempList(TempIdx))
                Case "[PageResolution]"
                    ' The stored number is a position in the current printer's resolution list.
                    ' "[PrinterName]" therefore has to be read first, and SaveToList writes it
                    ' earlier.
                    PageSettings.PrinterResolution = PrinterSettings.PrinterResolutions.Item(Val(TempList(TempIdx)))
                Case "[PaperSource]"
                    PageSettings.PaperSource.SourceName = TempList(TempIdx)
                Case "[PaperSizeIndex]"
                    ' The value text is converted to a position in the printer's paper size list.
                    PageSettings.PaperSize = PrinterSettings.PaperSizes(TempList(TempIdx))
                Case "[PrintInColor]"
                    ' The saved text "True" or "False" is converted to Boolean for both fields.
                    PrintInColor = TempList(TempIdx)
                    PageSettings.Color = TempList(TempIdx)

            End Select
            TempLine = TempList(TempIdx)
        Loop Until TempLine = "[EndDocument]"
        Return TempIdx
    End Function

    ''' <summary>
    ''' The tag order written here is the order LoadFromList depends on: grid counts and the printer
    ''' name come before pages and the resolution index.
    ''' </summary>
    Public Sub SaveToList(ByRef TempList As List(Of String), ByVal TempIncludePages As Boolean)
        Dim TempStr1 As String 'Temporary String
        Dim TempStr2 As String 'Temporary String
        Dim TempInteger As Integer 'Temporary Integer
        Dim TempPage As PageClass 'Temporary Page

        TempList.Add("[StartDocument]")

        TempList.Add("[Name]")
        TempList.Add(Name)

        TempList.Add("[Columns]")
        TempList.Add(_Columns.ToString)
        TempList.Add("[Rows]")
        TempList.Add(_Rows.ToString)

        TempList.Add("[ColumnSpacing]")
        TempList.Add(ColumnSpacing.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[RowSpacing]")
        TempList.Add(RowSpacing.ToString(Globalization.CultureInfo.InvariantCulture))

        TempList.Add("[LabelWidth]") 'Backwards compatibility with PLM 1.0.0.x
        TempList.Add(LabelWidth.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[LabelHeight]") 'Backwards compatibility with PLM 1.0.0.x
        TempList.Add(LabelHeight.ToString(Globalization.CultureInfo.InvariantCulture))

        TempList.Add("[Margins]")
        ' The trailing comma gives a fifth, empty field, and LoadFromList reads only the first
        ' four.
        TempList.Add(PageSettings.Margins.Left.ToString & "," & PageSettings.Margins.Top.ToString & "," & PageSettings.Margins.Right.ToString & "," & PageSettings.Margins.Bottom.ToString & ",")

        TempList.Add("[PrinterName]")
        TempList.Add(PrinterSettings.PrinterName)

        TempList.Add("[PaperSize]")
        TempList.Add(PageSettings.PaperSize.Width.ToString & "," & PageSettings.PaperSize.Height.ToString)
        TempList.Add("[PaperSizeIndex]")
        ' It is passed the same "width,height" text that is written under "[PaperSize]".
        TempList.Add(ModGeneral.General.GetPaperSizeIndex(PrinterSettings, PageSettings, PageSettings.PaperSize.Width.ToString & "," & PageSettings.PaperSize.Height.ToString))

        TempList.Add("[PageResolution]")
        ' Each resolution is searched for one whose X and Y match the page's resolution, and its
        ' position is saved. If none matches, the previous PrinterResolutionIdx is written
        ' unchanged.
        TempStr1 = PageSettings.PrinterResolution.X
        TempStr2 = PageSettings.PrinterResolution.Y
        For TempInteger = 0 To PrinterSettings.PrinterResolutions.Count - 1
            If PrinterSettings.PrinterResolutions.Item(TempInteger).X = TempStr1 And PrinterSettings.PrinterResolutions.Item(TempInteger).Y = TempStr2 Then
                PrinterResolutionIdx = TempInteger
                Exit For
            End If
        Next

        TempList.Add(PrinterResolutionIdx.ToString)

        TempList.Add("[PaperSizeRawKind]")
        TempList.Add(PageSettings.PaperSize.RawKind)

        ' The tag is written only when a source name is set, so a loaded document may have no
        ' "[PaperSource]" line.
        If PageSettings.PaperSource.SourceName <> Nothing Then
            TempList.Add("[PaperSource]")
            TempList.Add(PageSettings.PaperSource.SourceName)
        End If

        TempList.Add("[PrintInColor]")
        TempList.Add(PrintInColor.ToString)

        ' Page sections go just before "[EndDocument]", after every document-level tag.
        If TempIncludePages = True Then
            For Each TempPage In Pages
                TempPage.SaveToList(TempList)
            Next
        End If

        TempList.Add("[EndDocument]")
    End Sub
End Class
