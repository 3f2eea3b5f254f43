''' <summary>
''' Draws the digits held in Value, optionally trimmed of the last character and of leading zeros
''' according to the ShowCRC and ShowLeadingZeros settings in ModGeneral.Prg. The text is painted
''' with a gradient brush in a box centred on Position and rotated by Angle. Apart from that
''' trimming, DrawShape, DrawRectangle, Clone and CopyTo follow the same steps as TextClass. Value
''' itself is never changed by drawing.
''' </summary>
Public Class UPCTextClass
    Inherits GeneralShapeClass


    Public Sub New()
        MyBase.New()

        'Defaults
        Me.Name = "UPC Text"
        Me.Value = ""

        ' These are the same defaults as TextClass: a semi-transparent black 2-pixel outline and a
        ' black-to-black text gradient.
        Me.Border = New System.Drawing.Pen(System.Drawing.Color.FromArgb(150, 0, 0, 0), 2)
        Me.Background.Gradient.StartColor = System.Drawing.Color.Black
        Me.Background.Gradient.EndColor = System.Drawing.Color.Black

    End Sub

    Public Overloads Function Clone() As UPCTextClass
        Dim TempObject As New UPCTextClass
        CopyTo(TempObject)
        Return TempObject
    End Function

    Public Overloads Sub CopyTo(ByRef TempObject As UPCTextClass)

        TempObject.Angle = Me.Angle
        TempObject.Border = Me.Border.Clone
        TempObject.Fill = Me.Fill
        TempObject.FillAngle = Me.FillAngle
        TempObject.Name = Me.Name
        TempObject.Position = Me.Position
        TempObject.Radius = Me.Radius
        TempObject.Size = Me.Size
        TempObject.Value = Me.Value
        ' Font and Border are cloned, and the gradient is copied into a new GradientClass, while
        ' Fill stays a shared brush reference.
        TempObject.Font = Me.Font.Clone
        TempObject.Alignment = Me.Alignment
        TempObject.Background.Gradient = New GradientClass
        Me.Background.Gradient.CopyTo(TempObject.Background.Gradient)

    End Sub

    'Draw this shape
    Public Overloads Sub DrawShape(ByRef g As System.Drawing.Graphics, Optional ByVal TempScaleX As Single = 1.0, Optional ByVal TempScaleY As Single = 1.0)

        Dim prevState As System.Drawing.Drawing2D.GraphicsState = g.Save()

        Dim TempValue As String = Me.Value
        ' The last character is dropped only when ShowCRC is off and the value is not empty, so
        ' "053334768290" becomes "05333476829".
        If Not ModGeneral.Prg.ShowCRC AndAlso Len(TempValue) > 0 Then
            'Strip the CRC digit
            TempValue = Left(TempValue, TempValue.Length - 1)
        End If

        ' Zeros are stripped after the check character, so "05333476829" becomes "5333476829". If
        ' every character is "0", Mid past the end returns an empty string, the loop stops, and
        ' the caption becomes empty.
        If Not ModGeneral.Prg.ShowLeadingZeros Then
            Dim NumberOfLeadingZeros As Integer = 0
            Dim CharIndex As Integer = 1
            While Mid(TempValue, CharIndex, 1) = "0"
                NumberOfLeadingZeros += 1
                CharIndex += 1
            End While

            If NumberOfLeadingZeros > 0 Then
                TempValue = Right(TempValue, Len(TempValue) - NumberOfLeadingZeros)
            End If
        End If

        'Set the centering object for later
        Dim CenterFormat As New System.Drawing.StringFormat()
        CenterFormat.Alignment = Me.Alignment
        CenterFormat.LineAlignment = Drawing.StringAlignment.Center

        Dim RectX As Integer
        Dim RectY As Integer
        Dim RectWidth As Integer
        Dim RectHeight As Integer

        ' The box is centred on Position and rounded to whole pixels, exactly as in
        ' TextClass.DrawShape.
        RectX = Me.Position.X - Me.Size.Width / 2.0
        RectY = Me.Position.Y - Me.Size.Height / 2.0
        RectWidth = Me.Size.Width
        RectHeight = Me.Size.Height

        Dim TextRectBasic As Rectangle
        TextRectBasic = New Rectangle(RectX, RectY, RectWidth, RectHeight)

        ' This is the same appended chain as TextClass: unscale, rotate Angle degrees about
        ' Position, then rescale.
        g.ScaleTransform(1 / TempScaleX, 1 / TempScaleY, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(-Me.Position.X, -Me.Position.Y, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(Me.Angle, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(Me.Position.X, Me.Position.Y, Drawing2D.MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, Drawing2D.MatrixOrder.Append)

        ' Transparency percentages become alpha: 0 gives 255 and 100 gives 0.
        Dim transColor1 As Color = Color.FromArgb(Int(((100 - Me.Background.Gradient.Transparency1) * 255) / 100), Me.Background.Gradient.StartColor)
        Dim transColor2 As Color = Color.FromArgb(Int(((100 - Me.Background.Gradient.Transparency2) * 255) / 100), Me.Background.Gradient.EndColor)

        'Set the background
        Dim Brush As New Drawing2D.LinearGradientBrush(TextRectBasic, transColor1, transColor2, Me.Background.Gradient.Angle)

        g.DrawString(TempValue, Me.Font, Brush, TextRectBasic, CenterFormat)
        Brush.Dispose()
        CenterFormat.Dispose()

        g.Restore(prevState)

    End Sub

    Public Sub DrawRectangle(ByRef g As System.Drawing.Graphics, Optional ByVal TempScaleX As Single = 1.0, Optional ByVal TempScaleY As Single = 1.0)

        Dim prevState As System.Drawing.Drawing2D.GraphicsState = g.Save()

        Dim RectX As Integer
        Dim RectY As Integer
        Dim RectWidth As Integer
        Dim RectHeight As Integer

        ' Outline coordinates are premultiplied by the scale, unlike the text box in DrawShape, so
        ' scale 2 doubles both the corner and the size.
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
