Imports System.Drawing.Drawing2D
''' <summary>
''' Two-colour linear gradient. Transparency1 and Transparency2 are percentages from 0 (opaque) to
''' 100 (clear) for StartColor and EndColor; Angle is in degrees.
''' </summary>
Public Class GradientClass
    Public StartColor As Color = Color.White
    Public EndColor As Color = Color.White
    Public Transparency1 As Single = 0.0F
    Public Transparency2 As Single = 0.0F
    Public Angle As Single = 0.0F

    Public Sub CopyTo(ByRef TempGradient As GradientClass)
        TempGradient.StartColor = StartColor
        TempGradient.EndColor = EndColor
        TempGradient.Transparency1 = Transparency1
        TempGradient.Transparency2 = Transparency2
        TempGradient.Angle = Angle
    End Sub

    ''' <summary>
    ''' Reads from the line after "[StartGradient]" and returns the index of the "[EndGradient]"
    ''' line itself, like the other loaders. Colours are stored as ARGB numbers.
    ''' </summary>
    Public Function LoadFromList(ByRef TempList As List(Of String), ByVal TempStartIdx As Integer) As Integer
        Dim TempLine As String = ""
        Dim TempIdx As Integer = TempStartIdx
        Do
            TempLine = TempList(TempIdx)
            TempIdx += 1
            Select Case TempLine
                Case "[StartColor]"
                    StartColor = Color.FromArgb(Val(TempList(TempIdx)))
                Case "[EndColor]"
                    EndColor = Color.FromArgb(Val(TempList(TempIdx)))
                Case "[Transparency1]"
                    Transparency1 = Val(TempList(TempIdx))
                Case "[Transparency2]"
                    Transparency2 = Val(TempList(TempIdx))
                Case "[Angle]"
                    Angle = Val(TempList(TempIdx))
            End Select
            TempLine = TempList(TempIdx)
        Loop Until TempLine = "[EndGradient]"
        Return TempIdx
    End Function

    Public Sub SaveToList(ByRef TempList As List(Of String))
        TempList.Add("[StartGradient]")
        TempList.Add("[StartColor]")
        TempList.Add(StartColor.ToArgb.ToString)
        TempList.Add("[EndColor]")
        TempList.Add(EndColor.ToArgb.ToString)
        TempList.Add("[Transparency1]")
        TempList.Add(Transparency1.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[Transparency2]")
        TempList.Add(Transparency2.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[Angle]")
        TempList.Add(Angle.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[EndGradient]")
    End Sub

    ''' <summary>
    ''' Draws the gradient over the picture in the box, such as a texture image. A picture that is
    ''' itself an earlier gradient (its Tag is this class) is not kept, so transparent gradients do
    ''' not pile up when the box is redrawn.
    ''' </summary>
    Public Sub DrawGradient(ByRef TempPictureBox As PictureBox)
        Dim TempBitmap As New Bitmap(TempPictureBox.Width, TempPictureBox.Height)
        Dim TempGraphics As Graphics = Graphics.FromImage(TempBitmap)
        If Not IsNothing(TempPictureBox.Image) AndAlso Not TypeOf TempPictureBox.Image.Tag Is GradientClass Then
            TempGraphics.DrawImage(TempPictureBox.Image, 0, 0, TempBitmap.Width, TempBitmap.Height)
        End If
        DrawGradient(TempGraphics, 0, 0, TempBitmap.Width, TempBitmap.Height)
        TempGraphics.Dispose()
        TempBitmap.Tag = Me
        TempPictureBox.Image = TempBitmap
    End Sub

    Public Sub DrawGradient(ByRef g As Graphics, ByVal TempX1 As Integer, ByVal TempY1 As Integer, ByVal TempWidth As Integer, ByVal TempHeight As Integer)
        ' Percent to alpha as in the shapes: 0 gives 255, 100 gives 0.
        Dim TempColor1 As Color = Color.FromArgb(Int((100.0F - Transparency1) * 255 / 100.0F), StartColor)
        Dim TempColor2 As Color = Color.FromArgb(Int((100.0F - Transparency2) * 255 / 100.0F), EndColor)
        Dim TempRectangle As New Rectangle(TempX1, TempY1, TempWidth, TempHeight)
        Dim TempBrush As New LinearGradientBrush(TempRectangle, TempColor1, TempColor2, Angle)
        g.FillRectangle(TempBrush, TempRectangle)
        TempBrush.Dispose()
    End Sub
End Class
