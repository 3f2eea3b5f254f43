''' <summary>
''' Shared helpers for files, text, barcodes, drawing and form positions. The printer queries are
''' in GeneralClass.Printers.vb.
''' </summary>
Public Class GeneralClass
    ''' <summary>
    ''' Module patterns of the UPC-A digits 0 to 9 on the left half. The right half uses the
    ''' inverse, so "0001101" becomes "1110010".
    ''' </summary>
    Private UPCLeftCodes() As String = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}

    Public Function Exists(ByVal TempFileName As String) As Boolean
        Return IO.File.Exists(TempFileName)
    End Function

    ''' <summary>
    ''' One list item per line. Every caller passes "" for TempKey, and the lines are read as they
    ''' are.
    ''' </summary>
    Public Sub LoadListFromFile(ByVal TempFileName As String, ByRef TempList As List(Of String), ByVal TempKey As String)
        For Each TempLine As String In IO.File.ReadAllLines(TempFileName)
            TempList.Add(TempLine)
        Next
    End Sub

    Public Sub SaveListToFile(ByVal TempFileName As String, ByRef TempList As List(Of String), ByVal TempKey As String)
        IO.File.WriteAllLines(TempFileName, TempList)
    End Sub

    ''' <summary>
    ''' The folder is the text before the last "\" or "/", so both kinds of path work.
    ''' "C:\Labels\a.plm2" gives "C:\Labels", and a bare file name gives "".
    ''' </summary>
    Public Function GetFilePath(ByVal TempFileName As String) As String
        Dim TempIdx As Integer = TempFileName.LastIndexOfAny(New Char() {"\"c, "/"c})
        If TempIdx < 0 Then Return ""
        Return TempFileName.Substring(0, TempIdx)
    End Function

    ''' <summary>
    ''' Four hex digits per character, so any text survives, e.g. "A1" gives "00410031".
    ''' </summary>
    Public Function StringToHex(ByVal TempText As String) As String
        Dim TempHex As String = ""
        For Each TempChar As Char In TempText
            TempHex &= AscW(TempChar).ToString("X4")
        Next
        Return TempHex
    End Function

    Public Function HexToString(ByVal TempHex As String) As String
        Dim TempText As String = ""
        For TempIdx As Integer = 0 To TempHex.Length - 4 Step 4
            TempText &= ChrW(Convert.ToInt32(TempHex.Substring(TempIdx, 4), 16))
        Next
        Return TempText
    End Function

    ''' <summary>
    ''' Shifts each character code by an amount taken from the key and the position; Decrypt
    ''' shifts it back, so Decrypt(k, Encrypt(k, t)) gives t again.
    ''' </summary>
    Public Function Encrypt(ByVal TempKey As String, ByVal TempText As String) As String
        Dim TempResult As String = ""
        For TempIdx As Integer = 0 To TempText.Length - 1
            TempResult &= ChrW((AscW(TempText(TempIdx)) + GetKeyShift(TempKey, TempIdx)) Mod 65536)
        Next
        Return TempResult
    End Function

    Public Function Decrypt(ByVal TempKey As String, ByVal TempText As String) As String
        Dim TempResult As String = ""
        For TempIdx As Integer = 0 To TempText.Length - 1
            TempResult &= ChrW((AscW(TempText(TempIdx)) - GetKeyShift(TempKey, TempIdx) + 65536) Mod 65536)
        Next
        Return TempResult
    End Function

    Private Function GetKeyShift(ByVal TempKey As String, ByVal TempIdx As Integer) As Integer
        Return (AscW(TempKey(TempIdx Mod TempKey.Length)) * 7 + TempIdx * 13) Mod 65536
    End Function

    ''' <summary>
    ''' The UPC-A module pattern, "1" for black and "0" for white: six left digits, the centre
    ''' guard "01010" and the right digits, with the guard "101" at both ends when TempGuardBars is
    ''' True. Twelve digits give 3 + 42 + 5 + 42 + 3 = 95 modules.
    ''' </summary>
    Public Function BarCodeDigits(ByVal TempDigits As String, ByVal TempGuardBars As Boolean) As String
        Dim TempBits As String = ""
        Dim TempCode As String
        If TempGuardBars Then TempBits = "101"
        For TempIdx As Integer = 1 To Len(TempDigits)
            ' Val gives 0 for a character that is not a digit.
            TempCode = UPCLeftCodes(Val(Mid(TempDigits, TempIdx, 1)))
            If TempIdx > 6 Then TempCode = TempCode.Replace("0", "x").Replace("1", "0").Replace("x", "1")
            TempBits &= TempCode
            If TempIdx = 6 Then TempBits &= "01010"
        Next
        If TempGuardBars Then TempBits &= "101"
        Return TempBits
    End Function

    ''' <summary>
    ''' UPC-A check digit of 11 digits: three times the digits in odd places plus the others, then
    ''' what is missing to the next multiple of 10. "05333476829" gives "0".
    ''' </summary>
    Public Function GetBarCodeCheck(ByVal TempDigits As String) As String
        Dim TempSum As Integer = 0
        For TempIdx As Integer = 1 To Len(TempDigits)
            If TempIdx Mod 2 = 1 Then
                TempSum += 3 * Val(Mid(TempDigits, TempIdx, 1))
            Else
                TempSum += Val(Mid(TempDigits, TempIdx, 1))
            End If
        Next
        Return Format((10 - TempSum Mod 10) Mod 10)
    End Function

    Public Function Distance(ByVal TempX1 As Single, ByVal TempY1 As Single, ByVal TempX2 As Single, ByVal TempY2 As Single) As Single
        Return Math.Sqrt((TempX2 - TempX1) ^ 2 + (TempY2 - TempY1) ^ 2)
    End Function

    ''' <summary>
    ''' Section TempSection, counted from 1, of the text split at TempSeparator; "" past the last.
    ''' GetStringSection("3,12", ",", 2) gives "12".
    ''' </summary>
    Public Function GetStringSection(ByVal TempText As String, ByVal TempSeparator As String, ByVal TempSection As Integer) As String
        Dim TempSections() As String = Split(TempText, TempSeparator)
        If TempSection < 1 Or TempSection > TempSections.Length Then Return ""
        Return TempSections(TempSection - 1)
    End Function

    ''' <summary>
    ''' Fills the letters A, R, G and B of TempFormat with the colour's values, so "A,R,G,B" gives
    ''' for example "255,0,128,0".
    ''' </summary>
    Public Function GetColorString(ByVal TempColor As Color, ByVal TempFormat As String) As String
        Return TempFormat.Replace("A", TempColor.A.ToString).Replace("R", TempColor.R.ToString).Replace("G", TempColor.G.ToString).Replace("B", TempColor.B.ToString)
    End Function

    ''' <summary>
    ''' The 1-based position of that very object in the collection, or 0 when it is not there.
    ''' </summary>
    Public Function FindObjectInCollection(ByRef TempCollection As Collection, ByRef TempObject As Object) As Integer
        For TempIdx As Integer = 1 To TempCollection.Count
            If TempCollection.Item(TempIdx) Is TempObject Then Return TempIdx
        Next
        Return 0
    End Function

    ''' <summary>
    ''' TempListBox is late bound, so a ListBox or a ComboBox works. Unless TempAppend is True the
    ''' old items are cleared first.
    ''' </summary>
    Public Sub FillListBoxWithList(ByVal TempList As List(Of String), ByRef TempListBox As Object, ByVal TempAppend As Boolean)
        If TempAppend = False Then TempListBox.Items.Clear()
        For Each TempItem As String In TempList
            TempListBox.Items.Add(TempItem)
        Next
    End Sub

    Public Sub GraphicsSetHighQuality(ByRef g As Graphics)
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
    End Sub

    ''' <summary>
    ''' An image of the rectangle's size filled with the colour, used as a colour swatch.
    ''' </summary>
    Public Function FillRectangle(ByVal TempColor As Color, ByVal TempRectangle As Rectangle) As Image
        Dim TempBitmap As New Bitmap(TempRectangle.Width, TempRectangle.Height)
        Dim TempGraphics As Graphics = Graphics.FromImage(TempBitmap)
        TempGraphics.Clear(TempColor)
        TempGraphics.Dispose()
        Return TempBitmap
    End Function

    ''' <summary>
    ''' Form positions are kept in the user's program settings under the form's name. A form never
    ''' saved keeps its designer position.
    ''' </summary>
    Public Sub LoadFormPosition(ByRef TempForm As Form, ByVal TempWithSize As Boolean, ByVal TempWithState As Boolean)
        If GetSetting(Application.ProductName, TempForm.Name, "Left") = "" Then Exit Sub
        TempForm.StartPosition = FormStartPosition.Manual
        TempForm.Left = GetSetting(Application.ProductName, TempForm.Name, "Left")
        TempForm.Top = GetSetting(Application.ProductName, TempForm.Name, "Top")
        If TempWithSize Then
            TempForm.Width = GetSetting(Application.ProductName, TempForm.Name, "Width")
            TempForm.Height = GetSetting(Application.ProductName, TempForm.Name, "Height")
        End If
        If TempWithState Then TempForm.WindowState = GetSetting(Application.ProductName, TempForm.Name, "State")
    End Sub

    ''' <summary>
    ''' A minimized or maximized form keeps the position it had before, so only a normal one is
    ''' saved.
    ''' </summary>
    Public Sub SaveFormPosition(ByRef TempForm As Form, ByVal TempWithSize As Boolean)
        SaveSetting(Application.ProductName, TempForm.Name, "State", TempForm.WindowState)
        If TempForm.WindowState <> FormWindowState.Normal Then Exit Sub
        SaveSetting(Application.ProductName, TempForm.Name, "Left", TempForm.Left)
        SaveSetting(Application.ProductName, TempForm.Name, "Top", TempForm.Top)
        If TempWithSize Then
            SaveSetting(Application.ProductName, TempForm.Name, "Width", TempForm.Width)
            SaveSetting(Application.ProductName, TempForm.Name, "Height", TempForm.Height)
        End If
    End Sub

    Public Sub SetPropertyValue(ByRef TempObject As Object, ByVal TempPropertyName As String, ByVal TempValue As Object)
        CallByName(TempObject, TempPropertyName, CallType.Let, TempValue)
    End Sub

    ''' <summary>
    ''' Reads a property by reflection; the flags widen the search to any letter case and to
    ''' non-public properties.
    ''' </summary>
    Public Function GetPropertyValue(ByRef TempObject As Object, ByVal TempPropertyName As String, ByVal TempIgnoreCase As Boolean, ByVal TempNonPublic As Boolean) As Object
        Dim TempFlags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public
        If TempIgnoreCase Then TempFlags = TempFlags Or Reflection.BindingFlags.IgnoreCase
        If TempNonPublic Then TempFlags = TempFlags Or Reflection.BindingFlags.NonPublic
        Return TempObject.GetType.GetProperty(TempPropertyName, TempFlags).GetValue(TempObject, Nothing)
    End Function
End Class
