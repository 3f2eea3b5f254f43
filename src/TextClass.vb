''' <summary>
''' Represents a text shape that paints Value with Font inside a box of Size centred on Position,
''' rotated by Angle about that centre. DrawShape paints the string with a two-colour linear
''' gradient built from Background.Gradient, whose transparency percentages are turned into alpha
''' values. DrawRectangle outlines the same box with the Border pen. Both methods wrap their drawing
''' in Save and Restore, so the caller's Graphics transform is unchanged afterwards. Clone creates a
''' fresh instance and fills it through CopyTo.
''' </summary>
Public Class TextClass
    Inherits GeneralShapeClass

    Public Sub New()
        MyBase.New()

        'Defaults
        Me.Name = "Text"
        Me.Value = ""

        ' The default outline is black at alpha 150 with width 2, and both ends of the text
        ' gradient start as black.
        Me.Border = New System.Drawing.Pen(System.Drawing.Color.FromArgb(150, 0, 0, 0), 2)
        Me.Background.Gradient.StartColor = System.Drawing.Color.Black
        Me.Background.Gradient.EndColor = System.Drawing.Color.Black
    End Sub

    Public Overloads Function Clone() As TextClass
        Dim TempObject As New TextClass
        CopyTo(TempObject)
        Return TempObject
    End Function

    Public Overloads Sub CopyTo(ByRef TempObject As TextClass)

        TempObject.Angle = Me.Angle
        ' Border and Font are cloned, so later edits to the copy's pen or font leave this shape's
        ' untouched. Fill is assigned as a reference, so both shapes share one brush.
        TempObject.Border = Me.Border.Clone
        TempObject.Fill = Me.Fill
        TempObject.FillAngle = Me.FillAngle
        TempObject.Name = Me.Name
        TempObject.Position = Me.Position
        TempObject.Radius = Me.Radius
        TempObject.Size = Me.Size
        TempObject.Value = Me.Value
        TempObject.Font = Me.Font.Clone
        TempObject.Alignment = Me.Alignment
        ' The copy gets its own new GradientClass before this gradient's CopyTo writes into it, so
        ' the two shapes never hold the same gradient instance.
        TempObject.Background.Gradient = New GradientClass
        Me.Background.Gradient.CopyTo(TempObject.Background.Gradient)

    End Sub

    'Draw this shape
    Public Overloads Sub DrawShape(ByRef g As System.Drawing.Graphics, Optional ByVal TempScaleX As Single = 1.0, Optional ByVal TempScaleY As Single = 1.0)

        Dim PrevState As System.Drawing.Drawing2D.GraphicsState = g.Save()

        'Set the centering object for later
        Dim CenterFormat As New System.Drawing.StringFormat()
        CenterFormat.Alignment = Me.Alignment
        CenterFormat.LineAlignment = Drawing.StringAlignment.Center

        Dim RectX As Integer
        Dim RectY As Integer
        Dim RectWidth As Integer
        Dim RectHeight As Integer

        ' The box is centred on Position and converted to Integer with VB rounding: Position.X 100
        ' and Width 41 give 100 - 20.5 = 79.5, which rounds to 80.
        RectX = Me.Position.X - Me.Size.Width / 2.0
        RectY = Me.Position.Y - Me.Size.Height / 2.0
        RectWidth = Me.Size.Width
        RectHeight = Me.Size.Height

        Dim TextRectBasic As Rectangle
        TextRectBasic = New Rectangle(RectX, RectY, RectWidth, RectHeight)

        ' Appended after g's existing transform, these steps divide out the scale, rotate Angle
        ' degrees about Position, then reapply the scale. With scale 2 and Position (100, 50), a
        ' point mapped to (200, 100) is first brought back to (100, 50), the pivot, so the box
        ' turns about its own centre.
        g.ScaleTransform(1 / TempScaleX, 1 / TempScaleY, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(-Me.Position.X, -Me.Position.Y, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(Me.Angle, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(Me.Position.X, Me.Position.Y, Drawing2D.MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, Drawing2D.MatrixOrder.Append)

        ' Transparency 0 to 100 maps to alpha 255 down to 0; for example, 50 gives Int(127.5) =
        ' 127. Values outside 0 to 100 give an alpha outside 0 to 255, which FromArgb rejects with
        ' an exception.
        Dim transColor1 As Color = Color.FromArgb(Int(((100 - Me.Background.Gradient.Transparency1) * 255) / 100), Me.Background.Gradient.StartColor)
        Dim transColor2 As Color = Color.FromArgb(Int(((100 - Me.Background.Gradient.Transparency2) * 255) / 100), Me.Background.Gradient.EndColor)

        'Set the background
        Dim Brush As New Drawing2D.LinearGradientBrush(TextRectBasic, transColor1, transColor2, Me.Background.Gradient.Angle)

        g.DrawString(Me.Value, Me.Font, Brush, TextRectBasic, CenterFormat)
        Brush.Dispose()
        CenterFormat.Dispose()

        ' Restoring the saved state undoes every transform above.
        g.Restore(PrevState)

    End Sub

    Public Sub DrawRectangle(ByRef g As System.Drawing.Graphics, Optional ByVal TempScaleX As Single = 1.0, Optional ByVal TempScaleY As Single = 1.0)

        Dim prevState As System.Drawing.Drawing2D.GraphicsState = g.Save()

        Dim RectX As Integer
        Dim RectY As Integer
        Dim RectWidth As Integer
        Dim RectHeight As Integer

        ' Unlike DrawShape, this box is premultiplied by the scale: Position (100, 50), Size 40 x
        ' 20 and scale 2 give the rectangle (160, 80, 80, 40).
        RectX = (Me.Position.X - Me.Size.Width / 2.0) * TempScaleX
        RectY = (Me.Position.Y - Me.Size.Height / 2.0) * TempScaleY
        RectWidth = Me.Size.Width * TempScaleX
        RectHeight = Me.Size.Height * TempScaleY

        Dim TextRect As Rectangle
        TextRect = New Rectangle(RectX, RectY, RectWidth, RectHeight)

        g.ScaleTransform(1 / TempScaleX, 1 / TempScaleY, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(-Me.Position.X, -Me.Position.Y, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(Me.Angle, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(Me.Position.X, Me.Position.Y, Drawing2D.MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, Drawing2D.MatrixOrder.Append)

        g.DrawRectangle(Me.Border, TextRect)

        g.Restore(prevState)

    End Sub
End Class
