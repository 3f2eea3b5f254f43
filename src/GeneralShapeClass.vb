''' <summary>
''' Base for all shapes. Dispose releases Font, Background and Border; a clone has its own of each.
''' </summary>
Public Class GeneralShapeClass
    Implements IDisposable
    Public Name As String
    Public Value As String
    ' Every shape gets a font, a border pen, a background and a size it can be seen at; the text
    ' shapes set their own border in their constructors.
    Public Font As New Font("Arial", 20)
    Public Alignment As StringAlignment
    Public UPCTextObject As UPCTextClass
    Public Background As New BackgroundClass 'Gradient
    Public Position As Point
    Public Size As New Size(100, 60)
    Public Radius As Single ' für die Ecken
    Public Angle As Single
    Public Border As New Pen(Color.Black, 1.0F)
    Public FillAngle As Single
    Public Fill As Brush
    Public LastRenderedPosition As Point 'nicht speichern, für die Anzeige der Koordinaten beim Verschieben
    ''' <summary>
    ''' Text shapes (exactly "Text", "Input Text" or "UPC Text") write a font block and need a Font.
    ''' All others write border width and colour and need a Border. Every shape writes its value, so
    ''' a barcode keeps its number. Background must be set for every shape.
    ''' </summary>
    Public Sub SaveToList(ByRef TempList As List(Of String))
        TempList.Add("[StartShape]")
        TempList.Add("[Name]")
        TempList.Add(Name)
        TempList.Add("[Position]")
        TempList.Add(Position.X.ToString & "," & Position.Y.ToString)
        TempList.Add("[Size]")
        TempList.Add(Size.Width.ToString & "," & Size.Height.ToString)
        If Name = "Text" Or Name = "Input Text" Or Name = "UPC Text" Then
            TempList.Add("[FontName]")
            TempList.Add(Font.Name.ToString)
            TempList.Add("[FontSize]")
            TempList.Add(Font.Size.ToString(Globalization.CultureInfo.InvariantCulture))
            TempList.Add("[FontAlignment]")
            TempList.Add(Alignment.ToString)
            TempList.Add("[EndFont]")
        Else
            TempList.Add("[BorderWidth]")
            TempList.Add(Border.Width.ToString(Globalization.CultureInfo.InvariantCulture))
            TempList.Add("[BorderColor]")
            TempList.Add(General.GetColorString(Border.Color, "A,R,G,B"))
        End If
        TempList.Add("[Value]")
        TempList.Add(Value)
        TempList.Add("[Radius]")
        TempList.Add(Radius.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[Angle]")
        TempList.Add(Angle.ToString(Globalization.CultureInfo.InvariantCulture))
        Background.SaveToList(TempList)
        TempList.Add("[FillAngle]")
        TempList.Add(FillAngle.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[EndShape]")
    End Sub
    ''' <summary>
    ''' Reads back what SaveToList writes, from the line after "[StartShape]", and returns the index
    ''' of the "[EndShape]" line itself, like the other loaders. The font is made at "[EndFont]" and
    ''' the border pen at "[BorderColor]", from the values read before them.
    ''' </summary>
    Public Function LoadFromList(ByRef TempList As List(Of String), ByVal TempStartIdx As Integer) As Integer
        Dim TempLine As String = ""
        Dim TempStr() As String
        Dim TempFontName As String = ""
        Dim TempFontSize As Single = 0
        Dim TempBorderWidth As Single = 0
        Dim TempIdx As Integer = TempStartIdx
        Do
            TempLine = TempList(TempIdx)
            TempIdx += 1
            Select Case TempLine
                Case "[Name]"
                    Name = TempList(TempIdx)
                Case "[Position]"
                    TempStr = TempList(TempIdx).Split(","c)
                    Position = New Point(TempStr(0), TempStr(1))
                Case "[Size]"
                    TempStr = TempList(TempIdx).Split(","c)
                    Size = New Size(TempStr(0), TempStr(1))
                Case "[FontName]"
                    TempFontName = TempList(TempIdx)
                Case "[FontSize]"
                    TempFontSize = Val(TempList(TempIdx))
                Case "[FontAlignment]"
                    Alignment = [Enum].Parse(GetType(StringAlignment), TempList(TempIdx))
                Case "[EndFont]"
                    Font = New Font(TempFontName, TempFontSize)
                Case "[Value]"
                    Value = TempList(TempIdx)
                Case "[BorderWidth]"
                    TempBorderWidth = Val(TempList(TempIdx))
                Case "[BorderColor]"
                    TempStr = TempList(TempIdx).Split(","c)
                    Border = New Pen(Color.FromArgb(TempStr(0), TempStr(1), TempStr(2), TempStr(3)), TempBorderWidth)
                Case "[Radius]"
                    Radius = Val(TempList(TempIdx))
                Case "[Angle]"
                    Angle = Val(TempList(TempIdx))
                Case "[StartBackground]"
                    Background = New BackgroundClass
                    TempIdx = Background.LoadFromList(TempList, TempIdx)
                Case "[FillAngle]"
                    FillAngle = Val(TempList(TempIdx))
            End Select
            TempLine = TempList(TempIdx)
        Loop Until TempLine = "[EndShape]"
        Return TempIdx
    End Function
    ''' <summary>
    ''' Distance from the shape's Position to the given point.
    ''' </summary>
    Function GetDistance(ByRef TempPosX As Integer, ByRef TempPosY As Integer) As Single
        Return General.Distance(Position.X, Position.Y, TempPosX, TempPosY)
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' So ermitteln Sie überflüssige Aufrufe

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Guarded so that repeated Dispose calls release nothing twice.
        If Not Me.disposedValue Then
            If Not IsNothing(Font) Then Font.Dispose()
            If Not IsNothing(Background) Then
                Background.Dispose()
            End If
            If Not IsNothing(Border) Then Border.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie oben in Dispose(disposing As Boolean) Bereinigungscode ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
