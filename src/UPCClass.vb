''' <summary>
''' Renders a barcode from Value as a bitmap of vertical stripes, stretched over a box centred on
''' Position and rotated by Angle. DrawShape pads short values to 11 digits and appends a check
''' character to any 11-digit result. It then rebuilds UPCBits from those digits and pushes them
''' into the linked UPCTextObject, so the caption shows the same digits as the bars. The stripe
''' bitmap is created, painted and disposed within each call. DrawFocus returns the centre of the
''' same box and leaves the Graphics transform as it found it.
''' </summary>
Public Class UPCClass
    Inherits GeneralShapeClass

    ''' <summary>
    ''' A string of bit characters: each character becomes one 5-pixel stripe, black for "1" and
    ''' white otherwise. Four "0" characters sit on each side of the digits returned by
    ''' BarCodeDigits.
    ''' </summary>
    Private UPCBits As String = ""


    Public Sub New()
        MyBase.New()

        'Defaults
        Me.Name = "UPC"
        Me.Value = "053334768290"
        ' DrawShape rebuilds this string from the current Value on every call, so the value set
        ' here is replaced at the first draw.
        UPCBits = "0" & "0" & "0" & "0" & ModGeneral.General.BarCodeDigits(Me.Value, True) & "0" & "0" & "0" & "0"

    End Sub

    Public Overloads Function Clone() As UPCClass
        Dim TempObject As New UPCClass
        CopyTo(TempObject)
        Return TempObject
    End Function

    Public Overloads Sub CopyTo(ByRef TempObject As UPCClass)

        TempObject.Angle = Me.Angle
        TempObject.Border = Me.Border.Clone
        TempObject.Fill = Me.Fill
        TempObject.FillAngle = Me.FillAngle
        TempObject.Name = Me.Name
        TempObject.Position = Me.Position
        TempObject.Radius = Me.Radius
        TempObject.Size = Me.Size
        TempObject.Value = Me.Value
        ' UPCTextObject is assigned by reference, so the clone and this shape drive the same
        ' caption object. UPCBits is not copied; DrawShape rebuilds it.
        TempObject.UPCTextObject = Me.UPCTextObject

    End Sub

    'Draw this shape
    Public Overloads Sub DrawShape(ByRef g As System.Drawing.Graphics, Optional ByVal TempScaleX As Single = 1.0, Optional ByVal TempScaleY As Single = 1.0)

        Dim BitmapText As String = Me.Value
        ' Shorter values are read as a number and zero-padded, so "1234" becomes "00000001234",
        ' and an empty or non-numeric value reads as 0 and becomes eleven zeros. An 11-character
        ' result then gets the GetBarCodeCheck character appended. Values of 12 or more characters
        ' are used unchanged.
        If BitmapText.Length < 11 Then BitmapText = Format(Val(BitmapText), "00000000000")
        If BitmapText.Length = 11 Then BitmapText = BitmapText & ModGeneral.General.GetBarCodeCheck(BitmapText)
        Me.UPCBits = "0" & "0" & "0" & "0" & ModGeneral.General.BarCodeDigits(BitmapText, True) & "0" & "0" & "0" & "0"

        If Not IsNothing(Me.UPCTextObject) Then Me.UPCTextObject.Value = BitmapText

        'Determine the edge of the black of the shape (Center + the radius of the corner + the border width) -- so that the border is not clipped
        Dim BorderRadius As Single
        Dim BorderRect As Drawing.Rectangle
        Dim BitmapRect As Drawing.Rectangle
        BorderRadius = Me.Border.Width / 2

        Dim StateObject As System.Drawing.Drawing2D.GraphicsState = g.Save()

        Dim SizeWidth As Single
        Dim SizeHeight As Single

        g.InterpolationMode = Drawing2D.InterpolationMode.Bicubic

        ' The bitmap is five pixels per bit plus one spare stripe wide, and one pixel taller than
        ' the bit count. DrawImage stretches it to BitmapRect, so only its proportions carry
        ' through.
        Dim UPCBitmap As New Bitmap((Len(UPCBits) + 1) * 5, Len(UPCBits) + 1)
        Dim g2 As Drawing.Graphics = Drawing.Graphics.FromImage(UPCBitmap)

        For i As Integer = 1 To UPCBits.Length
            If Mid(UPCBits, i, 1) = "1" Then
                ' Each stripe starts at (i - 1) * 5 and runs past its own column, but the next
                ' iteration paints over everything from i * 5 onward. Each 5-pixel column
                ' therefore keeps its own bit's colour, and the spare final column takes the last
                ' bit's colour. Row 0 is never painted.
                g2.FillRectangle(Brushes.Black, (i - 1) * 5, 1, i * 5, UPCBitmap.Height)
            Else
                g2.FillRectangle(Brushes.White, (i - 1) * 5, 1, i * 5, UPCBitmap.Height)
            End If
        Next

        ' BorderRect is still empty here, so these offsets reduce to Position and the rotation
        ' pivots on the shape's centre.
        Dim RotationOffsetX As Single = Me.Position.X - BorderRect.Width / 2.0
        Dim RotationOffsetY As Single = Me.Position.Y - BorderRect.Height / 2.0
        SizeWidth = BorderRect.Width
        SizeHeight = BorderRect.Height
        g.ScaleTransform(1 / TempScaleX, 1 / TempScaleY, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(-SizeWidth \ 2 - RotationOffsetX, -SizeHeight \ 2 - RotationOffsetY, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(Me.Angle, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(SizeWidth \ 2 + RotationOffsetX, SizeHeight \ 2 + RotationOffsetY, Drawing2D.MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, Drawing2D.MatrixOrder.Append)

        ' The bitmap is stretched over the shape box grown by half the pen width on each side,
        ' using the bicubic interpolation set above.
        BitmapRect = New Rectangle(Me.Position.X - BorderRadius - Me.Size.Width / 2.0, Me.Position.Y - BorderRadius - Me.Size.Height / 2.0, Me.Size.Width + Me.Border.Width, Me.Size.Height + Me.Border.Width)
        g.DrawImage(UPCBitmap, BitmapRect)

        g.Restore(StateObject)
        g2.Dispose()
        UPCBitmap.Dispose()

    End Sub

    Public Function DrawFocus(ByRef g As System.Drawing.Graphics, Optional ByVal TempScaleX As Single = 1.0, Optional ByVal TempScaleY As Single = 1.0) As Point

        'Determine the edge of the black of the shape (Center + the radius of the corner + the border width) -- so that the border is not clipped
        Dim BorderRadius As Single
        Dim BorderRect As Drawing.Rectangle
        BorderRadius = Me.Border.Width / 2

        Dim StateObject As System.Drawing.Drawing2D.GraphicsState = g.Save()

        Dim SizeWidth As Single
        Dim SizeHeight As Single
        Dim OffsetWidth As Single
        Dim OffsetHeight As Single
        OffsetWidth = Me.Position.X - BorderRect.Width / 2.0
        OffsetHeight = Me.Position.Y - BorderRect.Height / 2.0
        SizeWidth = BorderRect.Width
        SizeHeight = BorderRect.Height

        g.ScaleTransform(1 / TempScaleX, 1 / TempScaleY, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(-SizeWidth \ 2 - OffsetWidth, -SizeHeight \ 2 - OffsetHeight, Drawing2D.MatrixOrder.Append)
        g.RotateTransform(Me.Angle, Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(SizeWidth \ 2 + OffsetWidth, SizeHeight \ 2 + OffsetHeight, Drawing2D.MatrixOrder.Append)
        g.ScaleTransform(TempScaleX, TempScaleY, Drawing2D.MatrixOrder.Append)

        BorderRect = New Rectangle(Me.Position.X - BorderRadius - Me.Size.Width / 2.0, Me.Position.Y - BorderRadius - Me.Size.Height / 2.0, Me.Size.Width + Me.Border.Width, Me.Size.Height + Me.Border.Width)

        ' The point is computed from unrotated values, so the transform applied to g does not
        ' affect it. For example, Position (100, 50), Size 40 x 20 and a 2-pixel pen give X = 100
        ' - 1 - 20 = 79 and width 42, so the centre X is 79 + 21 = 100.
        Dim FocusPoint As New Point(BorderRect.X + BorderRect.Width / 2.0, BorderRect.Y + BorderRect.Height / 2.0)

        g.Restore(StateObject)

        Return FocusPoint

    End Function

End Class
