''' <summary>
''' Holds the application settings, the current document and the lists of background, label and
''' document templates. It moves them to and from lists of text lines in which a tag line is
''' followed by its value line. LoadProgramSettings and SaveProgramSettings connect this to a
''' settings file in the startup folder through General's list-file helpers. The template methods
''' fill or write the three template lists from lists the caller supplies. Only the fields
''' SaveToList writes are persisted; the Modified flags, Document, CurrentInput, OpenPath and
''' HelpIndex are not.
''' </summary>
Public Class ProgramClass
    Public LabelTemplatesModified As Boolean = False 'geändert
    Public PrinterTemplatesModified As Boolean = False 'geändert
    Public BackgroundTemplatesModified As Boolean = False 'geändert
    Public SerialCode As String = ""
    Public OpenPath As String = "" 'nicht speichern
    Public RegistrationInfos As String 'nicht speichern
    Public FirstRun As Boolean = True
    Public HelpIndex As String = ""
    Public TemplatesFileName As String = ""
    Public PrinterSettingsFileName As String = ""
    Public DefaultZoom As Single = 1.0F
    Public DefaultStartUPC As Long
    Public DefaultLeadingZeros As Boolean = True
    Public DefaultCRC As Boolean = True
    Public Document As DocumentClass 'nicht speichern
    Public BackgroundTemplates As New List(Of BackgroundClass)
    Public LabelTemplates As New List(Of LabelClass)
    Public DocumentTemplates As New List(Of DocumentClass)
    Public CurrentInput As Object = Nothing 'nicht speichern
    Public ShowCRC As Boolean = True 'nicht speichern
    Public ShowLeadingZeros As Boolean = True 'nicht speichern
    Public RecentPath As String = "" 'speichern
    Public RecentFile As String = "" 'speichern
    Sub New()
        RegistrationInfos = "[YARRRegistrationInformations" _
                        & "                                                                                                                                                      "
        ' The help path is rebuilt from the startup folder on every start and never saved. The
        ' backslash check keeps a folder that already ends in one from getting a second.
        HelpIndex = Application.StartupPath
        If Not HelpIndex.EndsWith("\") Then HelpIndex &= "\"
        HelpIndex &= "Help\index.html"
    End Sub
    Sub LoadProgramSettings()
        Dim TempFileName As String
        Dim TempList As New List(Of String)
        TempFileName = Application.StartupPath
        If Not TempFileName.EndsWith("\") Then TempFileName &= "\"
        TempFileName &= "PLM2 Settings.txt"
        ' A missing or empty settings file leaves every field at its initial value.
        If General.Exists(TempFileName) = True Then
            General.LoadListFromFile(TempFileName, TempList, "")
            If TempList.Count > 0 Then LoadFromList(TempList, 0)
        End If
    End Sub
    Sub SaveProgramSettings()
        Dim TempFileName As String
        Dim TempList As New List(Of String)
        TempFileName = Application.StartupPath
        If Not TempFileName.EndsWith("\") Then TempFileName &= "\"
        TempFileName &= "PLM2 Settings.txt"
        SaveToList(TempList)
        General.SaveListToFile(TempFileName, TempList, "")
    End Sub
    Public Function LoadFromList(ByRef TempList As List(Of String), ByVal TempStartIdx As Integer) As Integer
        Dim TempScannedLine As String = ""
        Dim idx As Integer = TempStartIdx
        Do
            ' Each line is read as a possible tag, and when it is a known one, the following line
            ' is read as its value. Because idx moves one line per pass, value lines are also
            ' scanned and ignored unless they equal a tag text. Unknown tags are skipped.
            TempScannedLine = TempList(idx)
            idx += 1
            Select Case TempScannedLine
                Case "[SerialCode]"
                    ' Reverses SaveToList's encoding: the hex text is turned back into a string
                    ' and then passed to General.Decrypt.
                    SerialCode = General.Decrypt("00000000", General.HexToString(TempList(idx)))
                Case "[TemplatesFileName]"
                    TemplatesFileName = TempList(idx)
                Case "[PrinterSettingsFileName]"
                    PrinterSettingsFileName = TempList(idx)
                Case "[DefaultZoom]"
                    ' Val always reads a period as the decimal point, matching the
                    ' invariant-culture text SaveToList writes, so "1.5" loads as 1.5 under any
                    ' locale.
                    DefaultZoom = Val(TempList(idx))
                Case "[DefaultStartUPC]"
                    DefaultStartUPC = CLng(Val(TempList(idx)))
                Case "[DefaultLeadingZeros]"
                    ' CBool reads the "True"/"False" text that Boolean.ToString writes. The
                    ' session's ShowLeadingZeros starts from the saved default.
                    DefaultLeadingZeros = CBool(TempList(idx))
                    ShowLeadingZeros = DefaultLeadingZeros
                Case "[DefaultCRC]"
                    DefaultCRC = CBool(TempList(idx))
                    ShowCRC = DefaultCRC
                Case "[FirstRun]"
                    FirstRun = CBool(TempList(idx))
                Case "[RecentPath]"
                    RecentPath = TempList(idx)
                    ' A remembered folder or file that no longer exists is cleared rather than
                    ' kept.
                    If Not IO.Directory.Exists(RecentPath) Then RecentPath = ""
                Case "[RecentFile]"
                    RecentFile = TempList(idx)
                    If Not IO.File.Exists(RecentFile) Then RecentFile = ""
            End Select
            TempScannedLine = TempList(idx)
        Loop While idx < TempList.Count - 1
        Return idx
    End Function
    Public Sub SaveToList(ByRef TempList As List(Of String))
        TempList.Add("[SerialCode]")
        TempList.Add(General.StringToHex(General.Encrypt("00000000", SerialCode)))
        TempList.Add("[TemplatesFileName]")
        TempList.Add(TemplatesFileName)
        TempList.Add("[PrinterSettingsFileName]")
        TempList.Add(PrinterSettingsFileName)
        TempList.Add("[DefaultZoom]")
        TempList.Add(DefaultZoom.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[DefaultStartUPC]")
        TempList.Add(DefaultStartUPC.ToString)
        TempList.Add("[DefaultLeadingZeros]")
        TempList.Add(DefaultLeadingZeros.ToString)
        TempList.Add("[DefaultCRC]")
        TempList.Add(DefaultCRC.ToString)
        TempList.Add("[FirstRun]")
        TempList.Add(FirstRun.ToString)
        TempList.Add("[RecentPath]")
        TempList.Add(RecentPath)
        TempList.Add("[RecentFile]")
        TempList.Add(RecentFile)
    End Sub
    Sub LoadTemplates(ByVal TempList As List(Of String), Optional ByVal TempAdd As Boolean = False)
        Dim TempScannedLine As String
        Dim idx As Integer = 0
        ' With TempAdd False, the background and label templates are replaced; with True, new ones
        ' are appended. DocumentTemplates is untouched either way.
        If TempAdd = False Then
            BackgroundTemplates.Clear()
            LabelTemplates.Clear()
        End If
        ' The guard avoids reading TempList(0) from an empty list. Lines outside a
        ' [StartBackground] or [StartLabel] block are stepped over one at a time. Each block's
        ' loader returns the index to resume from, so its inner lines are not rescanned here.
        If TempList.Count > 0 Then
            Do
                TempScannedLine = TempList(idx)
                idx += 1
                Select Case TempScannedLine
                    Case "[StartBackground]"
                        Dim TempBackgroundPos As New BackgroundClass
                        idx = TempBackgroundPos.LoadFromList(TempList, idx)
                        BackgroundTemplates.Add(TempBackgroundPos)
                    Case "[StartLabel]"
                        Dim TempLabelPos As New LabelClass
                        idx = TempLabelPos.LoadFromList(TempList, idx)
                        LabelTemplates.Add(TempLabelPos)
                End Select
            Loop While idx <= TempList.Count - 1
        End If
    End Sub
    Sub SaveTemplates(ByRef TempList As List(Of String))
        ' Backgrounds are written before labels. LoadTemplates dispatches on each block's start
        ' tag, so it reads them back in any order.
        For Each TempBackgroundPos As BackgroundClass In BackgroundTemplates
            TempBackgroundPos.SaveToList(TempList)
        Next
        For Each TempLabelPos As LabelClass In LabelTemplates
            TempLabelPos.SaveToList(TempList)
        Next
    End Sub
    ''' <summary>
    ''' Existing document templates are always cleared first. An empty list, as a file saved
    ''' without page templates gives, leaves none.
    ''' </summary>
    Sub LoadPrinterTemplates(ByVal TempList As List(Of String))
        Dim TempScannedLine As String
        Dim idx As Integer = 0
        DocumentTemplates.Clear()
        If TempList.Count > 0 Then
            Do
                TempScannedLine = TempList(idx)
                idx += 1
                Select Case TempScannedLine
                    Case "[StartDocument]"
                        Dim TempDocumentTemplate As New DocumentClass
                        idx = TempDocumentTemplate.LoadFromList(TempList, idx)
                        DocumentTemplates.Add(TempDocumentTemplate)
                End Select
            Loop While idx <= TempList.Count - 1
        End If
    End Sub
    Sub SavePrinterTemplates(ByRef TempList As List(Of String))
        For Each TempDocumentTemplate As DocumentClass In Prg.DocumentTemplates
            TempDocumentTemplate.SaveToList(TempList, False)
        Next
    End Sub
    ''' <summary>
    ''' Collects the lines strictly between TempStartKey and TempEndKey, excluding both markers,
    ''' because the end test runs before the add and the start test after it.
    ''' ["a","[S]","x","y","[E]","z"] gives ["x","y"]. Several blocks are concatenated, a missing
    ''' end key collects to the end of the list, and a missing start key gives an empty list.
    ''' </summary>
    Function GetListData(ByVal TempList As List(Of String), ByVal TempStartKey As String, ByVal TempEndKey As String) As List(Of String)
        Dim TempListData As List(Of String) = New List(Of String)
        Dim SaveData As Boolean = False
        For Each TempScannedLine As String In TempList
            If TempScannedLine = TempEndKey Then
                SaveData = False
            End If
            If SaveData = True Then
                TempListData.Add(TempScannedLine)
            End If
            If TempScannedLine = TempStartKey Then
                SaveData = True
            End If
        Next
        Return TempListData
    End Function
    ''' <summary>
    ''' Returns 1 if TempVersion1 is higher, -1 if lower and 0 if equal, comparing dot-separated
    ''' parts as integers from the left, so "1.10" beats "1.9". The first differing part decides.
    ''' Parts beyond the shorter string are ignored, so "1.2" and "1.2.1" give 0, as do "01" and
    ''' "1". A part that isn't a number makes CType throw.
    ''' </summary>
    Function CompareVersion(ByVal TempVersion1 As String, ByVal TempVersion2 As String) As Integer
        Dim TempResult As Integer = 0
        If TempVersion1 <> TempVersion2 Then
            Dim TempArray1() As String = TempVersion1.Split(".")
            Dim TempArray2() As String = TempVersion2.Split(".")
            Dim IsCompared As Boolean = False
            Dim i As Integer = 0
            Do While TempArray1.Count > i And TempArray2.Count > i
                If IsCompared = False Then
                    If CType(TempArray1(i), Integer) > CType(TempArray2(i), Integer) Then
                        TempResult = 1
                        IsCompared = True
                    End If
                    If CType(TempArray1(i), Integer) < CType(TempArray2(i), Integer) Then
                        TempResult = -1
                        IsCompared = True
                    End If
                End If
                i += 1
            Loop
        End If
        Return TempResult
    End Function
End Class
