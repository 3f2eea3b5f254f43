' Stands in for an input field on a label and keeps its own text, font, alignment and background.
' To render, it hands its fields to a temporary TextClass. In the editor it draws only a rotated
' border box, or reports its centre. Clone builds a new instance whose constructor supplies the
' defaults, and CopyTo then overwrites them with this shape's values.
Imports System.Drawing.Drawing2D
''' <summary>
''' Placeholder for user input: its text is drawn like a text shape's, and the editor shows it as a
''' rotated outline.
''' </summary>
Public Class InputTextClass
    Inherits GeneralShapeClass
    Sub New()
        Name = "Input Text"
        Value = "Input"
        ' A semi-transparent black pen, two pixels wide, which DrawRectangle uses for the editor
        ' outline.
        Border = New Pen(Color.FromArgb(150, 0, 0, 0), 2.0F) 'schwarz
        ' Both gradient ends are black, so the background is one colour until the gradient is
        ' edited.
        Background.Gradient.StartColor = Color.Black
        Background.Gradient.EndColor = Color.Black
    End Sub
    Public Function Clone() As InputTextClass
        Dim TempUPCText As New InputTextClass
        CopyTo(TempUPCText)
        Return TempUPCText
    End Function
    ''' <summary>
    ''' The copy gets its own Border and Font and shares Fill by reference. The gradient gets its own
    ''' object.
    ''' </summary>
    Public Sub CopyTo(ByRef TempObject As InputTextClass)
        TempObject.Angle = Angle
        TempObject.Border = Border.Clone
        TempObject.Fill = Fill
        TempObject.FillAngle = FillAngle
        TempObject.Name = Name
        TempObject.Position = Position
        TempObject.Radius = Radius
        TempObject.Size = Size
        TempObject.Value = Value
        TempObject.Font = Font.Clone
        TempObject.Alignment = Alignment
        TempObject.Background.Gradient = New GradientClass
        Background.Gradient.CopyTo(TempObject.Background.Gradient)
    End Sub
    ''' <summary>
    ''' Draws the entered text the way a text shape with the same box, font, alignment and
    ''' background draws its own.
    ''' </summary>
    Public Sub DrawShape(ByRef g As Graphics, Optional ByVal TempScaleX As Single = 1.0F, Optional ByVal TempScaleY As Single = 1.0F)
        ' A new TextClass is made on every call. Font and Background are handed over by reference,
        ' not copied, so disposing TempText would also dispose this shape's Font and Background.
        Dim TempText As New TextClass
        TempText.Position = Position
        TempText.Size = Size
        TempText.Angle = Angle
        TempText.Radius = Radius
        TempText.Value = Value
        TempText.Font = Font
        TempText.Alignment = Alignment
        TempText.Background = Background
        TempText.DrawShape(g, TempScaleX, TempScaleY)
    End Sub
    Public Sub DrawRectangle(ByRef g As Graphics, Optional ByVal TempScaleX As Single = 1.0F, Optional ByVal TempScaleY As Single = 1.0F)
        Dim TempTransformMatrix As GraphicsState = g.Save
        ' The corners are multiplied by the scale factors before the transform is set. Only the
        ' outline is drawn, with no fill or text.
        Dim TempPosition As Rectangle = New Rectangle((Position.X - Size.Width / 2.0) * TempScaleX, (Position.Y - Size.Height / 2.0) * TempScaleY, Size.Width * TempScaleX, Size.Height * TempScaleY)
        g.ScaleTransform(1.0F / TempScaleX, 1.0F / TempScaleY, MatrixOrder.Append)
        g.TranslateTransform(-Position.X, -Position.Y, MatrixOrder.Append)
        g.RotateTransform(Angle, MatrixOrder.Append)
        g.TranslateTransform(Position.X, Position.Y, MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, MatrixOrder.Append)
        g.DrawRectangle(Border, TempPosition)
        g.Restore(TempTransformMatrix)
    End Sub
    Public Function DrawFocus(ByRef g As Graphics, Optional ByVal TempScaleX As Single = 1.0F, Optional ByVal TempScaleY As Single = 1.0F) As Point
        Dim TempTransformMatrix As GraphicsState = g.Save

        ' The returned point is taken from the unrotated box, so Angle does not move it: Position
        ' (200,100) and Size (100,60) give the box (150,70,100,60) and the point (200,100).
        Dim TempPosition As Rectangle = New Rectangle(Position.X - Size.Width / 2.0, Position.Y - Size.Height / 2.0, Size.Width, Size.Height)
        g.ScaleTransform(1.0F / TempScaleX, 1.0F / TempScaleY, MatrixOrder.Append)
        g.TranslateTransform(-Position.X, -Position.Y, MatrixOrder.Append)
        g.RotateTransform(Angle, MatrixOrder.Append)
        g.TranslateTransform(Position.X, Position.Y, MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, MatrixOrder.Append)
        g.Restore(TempTransformMatrix)
        Return New Point(TempPosition.X + TempPosition.Width / 2, TempPosition.Y + TempPosition.Height / 2)
    End Function
End Class
