' Draws an ellipse filled with a two-colour linear gradient and an optional border, centred on
' Position and rotated by Angle. Clone builds a fresh circle and lets CopyTo overwrite its fields.
' DrawShape reads the base-class fields and changes only the Graphics transform, which it restores
' before returning.
Imports System.Drawing.Drawing2D
Public Class CircleClass
    Inherits GeneralShapeClass
    Sub New()
        Name = "Circle"
    End Sub
    Public Function Clone() As CircleClass
        Dim TempCircle As New CircleClass
        CopyTo(TempCircle)
        Return TempCircle
    End Function
    ''' <summary>
    ''' The copy gets its own Pen, so disposing either shape leaves the other's intact, and shares
    ''' the Brush by reference. The gradient gets a new object, so gradient edits stay separate.
    ''' </summary>
    Public Sub CopyTo(ByRef TempObject As CircleClass)
        TempObject.Angle = Angle
        TempObject.Border = Border.Clone
        TempObject.Fill = Fill
        TempObject.FillAngle = FillAngle
        TempObject.Name = Name
        TempObject.Position = Position
        TempObject.Radius = Radius
        TempObject.Size = Size
        TempObject.Background.Gradient = New GradientClass
        Background.Gradient.CopyTo(TempObject.Background.Gradient)
    End Sub
    Public Sub DrawShape(ByRef g As Graphics, Optional ByVal TempScaleX As Single = 1.0F, Optional ByVal TempScaleY As Single = 1.0F)
        ' The pen box is widened by the border width so the stroke, centred on its outline, sits
        ' just outside the filled ellipse: Position (200,100), Size 100×60 and width 4 give
        ' (148,68,103,63), against the fill box (150,70,100,60).
        Dim TempPositionPen As New Rectangle(Position.X - Size.Width / 2.0 - Border.Width / 2.0F, Position.Y - Size.Height / 2.0 - Border.Width / 2.0F, Size.Width + Border.Width - 1, Size.Height + Border.Width - 1)
        Dim TempPosition As Rectangle = New Rectangle(Position.X - Size.Width / 2.0 - 2, Position.Y - Size.Height / 2.0 - 2, Size.Width + 4, Size.Height + 4)
        Dim TempTransformMatrix As GraphicsState = g.Save
        Dim X As Single = Position.X - TempPosition.Width / 2
        Dim Y As Single = Position.Y - TempPosition.Height / 2
        ' These steps are appended after the caller's transform. They undo the scale factors,
        ' rotate by Angle, then reapply the scale, so the rotation happens in unscaled
        ' coordinates. Save and Restore bring back the caller's transform.
        g.ScaleTransform(1.0F / TempScaleX, 1.0F / TempScaleY, MatrixOrder.Append)
        g.TranslateTransform(-X - Size.Width / 2.0, -Size.Height / 2.0 - Y, MatrixOrder.Append)
        g.RotateTransform(Angle, MatrixOrder.Append)
        g.TranslateTransform(X + Size.Width / 2.0, Y + Size.Height / 2.0, MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, MatrixOrder.Append)
        ' Transparency is a percentage: 0 gives alpha 255, 100 gives 0, and 25 gives Int(191.25) =
        ' 191.
        Dim TempColor1 As Color = Color.FromArgb(Int((100.0F - Background.Gradient.Transparency1) * 255 / 100.0F), Background.Gradient.StartColor)
        Dim TempColor2 As Color = Color.FromArgb(Int((100.0F - Background.Gradient.Transparency2) * 255 / 100.0F), Background.Gradient.EndColor)
        Dim TempFill As New LinearGradientBrush(TempPosition, TempColor1, TempColor2, Background.Gradient.Angle)
        TempPosition = New Rectangle(Position.X - Size.Width / 2.0, Position.Y - Size.Height / 2.0, Size.Width, Size.Height)
        g.FillEllipse(TempFill, TempPosition)
        If Border.Width > 0 Then g.DrawEllipse(Border, TempPositionPen)
        TempFill.Dispose()
        g.Restore(TempTransformMatrix)
    End Sub
End Class
