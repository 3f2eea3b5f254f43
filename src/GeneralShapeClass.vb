''' <summary>
''' Base for all shapes. Dispose releases Font, Background and Border, which clones may share.
''' </summary>
Public Class GeneralShapeClass
    Implements IDisposable
    Public Name As String
    Public Value As String
    Public Font As Font
    Public Alignment As StringAlignment
    Public UPCTextObject As UPCTextClass
    Public Background As BackgroundClass 'Gradient
    Public Position As Point
    Public Size As Size
    Public Radius As Single ' für die Ecken
    Public Angle As Single
    Public Border As Pen
    Public FillAngle As Single
    Public Fill As Brush
    Public LastRenderedPosition As Point 'nicht speichern, für die Anzeige der Koordinaten beim Verschieben
    ''' <summary>
    ''' Text shapes (exactly "Text", "Input Text" or "UPC Text") write a font block and their value
    ''' and need a Font. All others write border width and colour and need a Border. Background must
    ''' be set for every shape.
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
            TempList.Add(Font.Size.ToString)
            TempList.Add("[FontAlignment]")
            TempList.Add(Alignment.ToString)
            TempList.Add("[EndFont]")
            TempList.Add("[Value]")
            TempList.Add(Value)
        Else
            TempList.Add("[BorderWidth]")
            TempList.Add(Border.Width.ToString)
            TempList.Add("[BorderColor]")
            TempList.Add(General.GetColorString(Border.Color, "A,R,G,B"))
        End If
        TempList.Add("[Radius]")
        TempList.Add(Radius.ToString)
        TempList.Add("[Angle]")
        TempList.Add(Angle.ToString)
        Background.SaveToList(TempList)
        TempList.Add("[FillAngle]")
        TempList.Add(FillAngle.ToString)
        TempList.Add("[EndShape]")
    End Sub
    ''' <summary>
    ''' Distance from the shape's Position to the given point.
    ''' </summary>
    Function GetDistance(ByRef TempPosX As Integer, ByRef TempPosY As Integer) As Single
        Dim TempDistMin As Single = -1.0F
        TempDistMin = General.Distance(Position.X, Position.Y, TempPosX, TempPosY)
        Return TempDistMin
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
