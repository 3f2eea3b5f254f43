''' <summary>
''' Represents a triangle with rounded corners, or a plain rectangle when Radius is too small. It is
''' filled with a linear gradient from the private FillColor1 to FillColor2 and outlined with
''' Border. DrawShape picks the form and builds outlines through MakePath. Each MakePath call also
''' replaces Fill with a gradient brush sized to that outline, and the rectangle branch replaces it
''' too, so the Fill property is rewritten on every draw. Drawing is bracketed by Save and Restore,
''' so g's transform returns to its prior state.
''' </summary>
Public Class TriangleClass
    Inherits GeneralShapeClass

    ''' <summary>
    ''' The gradient end colours default to opaque blue and white. CopyTo does not copy them, so a
    ''' clone draws with these defaults.
    ''' </summary>
    Private FillColor1 As Color = Color.FromArgb(255, 0, 0, 255)
    Private FillColor2 As Color = Color.FromArgb(255, 255, 255, 255)

    Public Sub New()
        MyBase.New()

        'Defaults
        Me.Name = "Triangle"

    End Sub

    Public Overloads Function Clone() As TriangleClass
        Dim TempObject As New TriangleClass
        CopyTo(TempObject)
        Return TempObject
    End Function

    Public Overloads Sub CopyTo(ByRef TempObject As TriangleClass)

        TempObject.Angle = Me.Angle
        TempObject.Border = Me.Border.Clone
        TempObject.Fill = Me.Fill
        TempObject.FillAngle = Me.FillAngle
        TempObject.Name = Me.Name
        TempObject.Position = Me.Position
        TempObject.Radius = Me.Radius
        TempObject.Size = Me.Size

    End Sub

    'Draw this shape
    Public Overloads Sub DrawShape(ByRef g As System.Drawing.Graphics, Optional ByVal TempScaleX As Single = 1.0, Optional ByVal TempScaleY As Single = 1.0)

        'Determine the edge of the black of the shape (Center + the radius of the corner + the border width) -- so that the border is not clipped
        Dim BorderRadius As Single
        Dim BorderRect As Drawing.Rectangle
        Dim FillRect As Drawing.Rectangle
        ' Half the pen width; with the default pen alignment a stroke extends this far on each
        ' side of its path.
        BorderRadius = Me.Border.Width / 2

        Dim StateObject As System.Drawing.Drawing2D.GraphicsState = g.Save()

        Dim SizeWidth As Single
        Dim SizeHeight As Single
        Dim OffsetWidth As Single
        Dim OffsetHeight As Single
        ' FillRect is still an empty rectangle here. OffsetWidth and SizeWidth therefore reduce to
        ' Position.X and 0, and the rotation below pivots on Position.
        OffsetWidth = Me.Position.X - FillRect.Width / 2.0
        OffsetHeight = Me.Position.Y - FillRect.Height / 2.0
        SizeWidth = FillRect.Width
        SizeHeight = FillRect.Height


        g.ScaleTransform(1 / TempScaleX, 1 / TempScaleY, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(-SizeWidth \ 2 - OffsetWidth, -SizeHeight \ 2 - OffsetHeight, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(Me.Angle, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(SizeWidth \ 2 + OffsetWidth, SizeHeight \ 2 + OffsetHeight, Drawing2D.MatrixOrder.Append)

        g.ScaleTransform(TempScaleX, TempScaleY, Drawing2D.MatrixOrder.Append)

        ' The rounded form is used only when Radius exceeds the pen width. For example, Radius 10
        ' with a 2-pixel pen fills a path of radius 9 on BorderRect and outlines a path of radius
        ' 10 on FillRect, shifted by a pen offset of 1.
        If Me.Radius > Me.Border.Width And Me.Radius > 0 Then
            FillRect = New Rectangle(Int(Me.Position.X) + 1, Int(Me.Position.Y) + 1, Int(Me.Size.Width) - 1, Int(Me.Size.Height) - 1)
            BorderRect = New Rectangle(Int(Me.Position.X) + BorderRadius + 1, Int(Me.Position.Y) + BorderRadius + 1, Int(Me.Size.Width) - Me.Border.Width + 1, Int(Me.Size.Height) - Me.Border.Width + 1)

            'Draw the background
            Dim RoundRect As Drawing2D.GraphicsPath = MakePath(Me.Radius - BorderRadius, BorderRect)
            ' The fill must happen before the next MakePath call, because MakePath replaces
            ' Me.Fill with a brush fitted to its own rectangle.
            g.FillPath(Me.Fill, RoundRect)

            'Draw the border
            RoundRect.Dispose()
            RoundRect = MakePath(Me.Radius, FillRect, Me.Border.Width / 2)
            g.DrawPath(Me.Border, RoundRect)
            RoundRect.Dispose()
        Else
            ' The fill box is centred on Position, and the border box is grown by half the pen
            ' width on every side, so Size 40 x 20 with a 2-pixel pen gives a 42 x 22 outline.
            FillRect = New Rectangle(Me.Position.X - Me.Size.Width / 2.0, Me.Position.Y - Me.Size.Height / 2.0, Me.Size.Width, Me.Size.Height)
            BorderRect = New Rectangle(Me.Position.X - BorderRadius - Me.Size.Width / 2.0, Me.Position.Y - BorderRadius - Me.Size.Height / 2.0, Me.Size.Width + Me.Border.Width, Me.Size.Height + Me.Border.Width)
            Me.Fill = New Drawing2D.LinearGradientBrush(FillRect, Me.FillColor1, Me.FillColor2, Me.FillAngle)
            g.FillRectangle(Me.Fill, FillRect)
            g.DrawRectangle(Me.Border, BorderRect)
        End If

        g.Restore(StateObject)

    End Sub

    ''' <summary>
    ''' TempPosition is a structure passed ByVal, so shifting its X and Y here does not move the
    ''' caller's rectangle. The incoming X and Y are treated as a centre and moved back by half the
    ''' size, plus PenOffset, to become the top-left corner.
    ''' </summary>
    Private Function MakePath(ByVal RectRadius As Single, ByVal TempPosition As Rectangle, Optional ByVal PenOffset As Integer = 0) As Drawing2D.GraphicsPath

        Dim Path As New Drawing2D.GraphicsPath

        TempPosition.X = Int(TempPosition.X - TempPosition.Width / 2.0 + PenOffset)
        TempPosition.Y = Int(TempPosition.Y - TempPosition.Height / 2.0 + PenOffset)

        Me.Fill = New Drawing2D.LinearGradientBrush(TempPosition, Me.FillColor1, Me.FillColor2, Me.FillAngle)

        ' Three 120-degree arcs, running clockwise from the top (270), make a full turn: the
        ' top-right corner runs 270 to 30, the bottom-centre corner 30 to 150, and the top-left
        ' corner 150 to 270. The last arc ends at (X + r, Y), where the first line starts, so the
        ' outline meets itself. GraphicsPath joins the gaps between segments with straight lines.
        Path.AddLine(TempPosition.X + RectRadius, TempPosition.Y, TempPosition.X + TempPosition.Width - RectRadius * 2, TempPosition.Y)
        Path.AddArc(TempPosition.X + TempPosition.Width - RectRadius * 2, TempPosition.Y, RectRadius * 2, RectRadius * 2, 270, 120)
        Dim TempOffset As Single = TempPosition.Width / 2.0
        Path.AddArc(TempPosition.X + TempOffset - RectRadius, TempPosition.Y + TempPosition.Height - RectRadius * 2, RectRadius * 2, RectRadius * 2, 30, 120)
        Path.AddArc(TempPosition.X, TempPosition.Y, RectRadius * 2, RectRadius * 2, 150, 120)

        Return Path

    End Function

End Class
