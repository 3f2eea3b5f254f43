' Draws a rectangle filled with the background gradient, outlined with Border and rotated by
' Angle; its corners are rounded or square depending on Radius and the border width. DrawShape
' builds the rectangles and the gradient brush, and asks MakePath or MakeRectangle for a
' GraphicsPath. It then fills and strokes that path and restores the caller's transform. Clone and
' CopyTo make an independent copy, as the other shapes do.
Imports System.Drawing.Drawing2D
''' <summary>
''' Rectangle with optional rounded corners. Its path starts at Position as the top-left corner,
''' and the transform in DrawShape moves its centre back onto Position, so, like the circle, it is
''' drawn centred there.
''' </summary>
Public Class RectangleClass
    Inherits GeneralShapeClass
    Public Sub New()
        Name = "Rectangle"
    End Sub
    Public Function Clone() As RectangleClass
        Dim TempRectangle As New RectangleClass
        CopyTo(TempRectangle)
        Return TempRectangle
    End Function
    ''' <summary>
    ''' The copy gets its own Border and shares Fill by reference. The gradient gets its own object.
    ''' </summary>
    Public Sub CopyTo(ByRef TempObject As RectangleClass)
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
        Dim Offset As Single = Border.Width / 2
        Dim TempPosition As Rectangle
        Dim TempPositionPen As Rectangle
        Dim TempTransformMatrix As GraphicsState = g.Save
        ' TempPosition is still empty here, so X and Y equal Position.
        Dim X As Single = Position.X - TempPosition.Width / 2
        Dim Y As Single = Position.Y - TempPosition.Height / 2
        g.ScaleTransform(1.0F / TempScaleX, 1.0F / TempScaleY, MatrixOrder.Append)
        g.TranslateTransform(-X - Size.Width / 2.0, -Size.Height / 2.0 - Y, MatrixOrder.Append)
        g.RotateTransform(Angle, MatrixOrder.Append)
        g.TranslateTransform(X, Y, MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, MatrixOrder.Append)
        Dim TempColor1 As Color = Color.FromArgb(Int((100.0F - Background.Gradient.Transparency1) * 255 / 100.0F), Background.Gradient.StartColor)
        Dim TempColor2 As Color = Color.FromArgb(Int((100.0F - Background.Gradient.Transparency2) * 255 / 100.0F), Background.Gradient.EndColor)

        ' Corners are rounded only when Radius exceeds the border width. Radius 10 with width 4 is
        ' rounded; Radius 3 with width 4, or Radius 0 with no border, gets square corners.
        If Radius > Border.Width And Radius > 0 Then
            TempPosition = New Rectangle(Position.X, Position.Y, Size.Width, Size.Height)
            ' The fill box is inset by half the border width so the fill reaches the stroke's
            ' inner edge: Position (0,0), Size 100×60 and width 4 give (1,2,98,57), inside the
            ' border path's (0,0,100,60).
            TempPositionPen = New Rectangle(Position.X + Offset - 1, Position.Y + Offset, Size.Width - Border.Width + 2, Size.Height - Border.Width + 1)
            ' Swapping the colours and subtracting 180° gives the same colour run, so either
            ' branch paints the same gradient. Fill is replaced on every draw and holds the brush
            ' last used.
            If Angle < 180 Then
                Fill = New LinearGradientBrush(TempPosition, TempColor1, TempColor2, Background.Gradient.Angle)
            Else
                Fill = New LinearGradientBrush(TempPosition, TempColor2, TempColor1, Background.Gradient.Angle - 180.0F)
            End If
            ' The fill radius is reduced by the same half width, so its corners follow the
            ' stroke's inner edge. The border path uses the full box and the full Radius.
            Dim path As GraphicsPath = MakePath(Radius - Offset, TempPositionPen)
            g.FillPath(Fill, path)
            If Border.Width > 0 Then
                ' Each path is disposed once: the fill path before the variable is reused for the
                ' border, and the last one after drawing.
                path.Dispose()
                path = MakePath(Radius, TempPosition, Border.Width / 2)
                g.DrawPath(Border, path)
            End If
            path.Dispose()
        Else
            TempPosition = New Rectangle(Position.X, Position.Y, Size.Width, Size.Height)
            TempPositionPen = New Rectangle(Position.X + Offset - 1, Position.Y + Offset, Size.Width - Border.Width + 2, Size.Height - Border.Width + 1)
            ' A gradient angle of 270 gives 270 Mod 360 = 270, so the colours are swapped and 90
            ' is used, which is the same gradient expressed the other way round.
            If Background.Gradient.Angle Mod 360 < 180 Then
                Fill = New LinearGradientBrush(TempPosition, TempColor1, TempColor2, Background.Gradient.Angle)
            Else
                Fill = New LinearGradientBrush(TempPosition, TempColor2, TempColor1, Background.Gradient.Angle - 180.0F)
            End If
            Dim path As GraphicsPath = MakeRectangle(Radius - Offset, TempPositionPen)
            g.FillPath(Fill, path)
            If Border.Width > 0 Then
                path.Dispose()
                path = MakeRectangle(Radius, TempPosition, Border.Width / 2)
                g.DrawPath(Border, path)
            End If
            path.Dispose()
        End If
        g.Restore(TempTransformMatrix)
    End Sub
    ''' <summary>
    ''' Traces the outline clockwise from the top edge, with a quarter arc of side 2·RectRadius at
    ''' each corner. GraphicsPath joins each new segment to the previous end point, so the figure is
    ''' continuous. DrawShape's condition keeps RectRadius above zero: Radius &gt; Border.Width
    ''' makes Radius − Border.Width/2 greater than Border.Width/2, and Radius &gt; 0 covers a
    ''' zero-width border.
    ''' </summary>
    Private Function MakePath(ByVal RectRadius As Single, ByVal TempPosition As Rectangle, Optional ByVal PenOffset As Integer = 0) As GraphicsPath
        Dim TempPath As GraphicsPath = New GraphicsPath
        TempPath.AddLine(TempPosition.X + RectRadius, TempPosition.Y, TempPosition.X + TempPosition.Width - RectRadius * 2, TempPosition.Y)
        ' Top Right Corner
        TempPath.AddArc(TempPosition.X + TempPosition.Width - (RectRadius * 2), TempPosition.Y, RectRadius * 2, RectRadius * 2, 270, 90)
        ' Right Edge
        TempPath.AddLine(TempPosition.X + TempPosition.Width, TempPosition.Y + RectRadius, TempPosition.X + TempPosition.Width, TempPosition.Y + TempPosition.Height - RectRadius * 2)
        TempPath.AddArc(TempPosition.X + TempPosition.Width - (RectRadius * 2), TempPosition.Y + TempPosition.Height - (RectRadius * 2), RectRadius * 2, RectRadius * 2, 0, 90)
        ' Bottom Edge
        TempPath.AddLine(TempPosition.X + TempPosition.Width - RectRadius * 2, TempPosition.Y + TempPosition.Height, TempPosition.X + RectRadius, TempPosition.Y + TempPosition.Height)
        ' Bottom Left Corner
        TempPath.AddArc(TempPosition.X, TempPosition.Y + TempPosition.Height - RectRadius * 2, RectRadius * 2, RectRadius * 2, 90, 90)
        ' Left Edge
        TempPath.AddLine(TempPosition.X, TempPosition.Y + TempPosition.Height - RectRadius * 2, TempPosition.X, TempPosition.Y + RectRadius)
        ' Top Left Corner
        TempPath.AddArc(TempPosition.X, TempPosition.Y, RectRadius * 2, RectRadius * 2, 180, 90)
        TempPath.CloseFigure()
        Return TempPath
    End Function
    Private Function MakeRectangle(ByVal RectRadius As Single, ByVal TempPosition As Rectangle, Optional ByVal PenOffset As Integer = 0) As GraphicsPath
        Dim TempPath As GraphicsPath = New GraphicsPath
        ' The radius is forced to zero, so the four edges run corner to corner whatever radius is
        ' passed.
        RectRadius = 0
        ' Top Edge
        TempPath.AddLine(TempPosition.X + RectRadius, TempPosition.Y, TempPosition.X + TempPosition.Width - RectRadius * 2, TempPosition.Y)
        ' Right Edge
        TempPath.AddLine(TempPosition.X + TempPosition.Width, TempPosition.Y + RectRadius, TempPosition.X + TempPosition.Width, TempPosition.Y + TempPosition.Height - RectRadius * 2)
        ' Bottom Edge
        TempPath.AddLine(TempPosition.X + TempPosition.Width - RectRadius * 2, TempPosition.Y + TempPosition.Height, TempPosition.X + RectRadius, TempPosition.Y + TempPosition.Height)
        ' Left Edge
        TempPath.AddLine(TempPosition.X, TempPosition.Y + TempPosition.Height - RectRadius * 2, TempPosition.X, TempPosition.Y + RectRadius)
        TempPath.CloseFigure()
        Return TempPath
    End Function
End Class
