''' <summary>
''' Holds one label: a background, an ordered collection of shapes in a 400 x 220 design space, and
''' the Input Text shapes also kept in their own list for editing. The label renders itself either
''' into a PictureBox at its pixel Size, shifted by Position, or into any Graphics by drawing at a
''' larger size and shrinking the result. When DrawObjectCenter holds a shape, five handle circles
''' are drawn around it, and FindClosestCommand hit-tests them using the positions left by the last
''' draw. SaveToList and LoadFromList write and read the same tagged line format, and CopyTo
''' rebuilds shape lists and the UPC link the same way the loader does.
''' </summary>
Public Class LabelClass
    Implements IDisposable
    ''' <summary>
    ''' Supersampling multiplier for high-resolution output: a 200 x 110 target is rendered on a
    ''' 2000 x 1100 bitmap and then drawn back at 200 x 110.
    ''' </summary>
    Const HiresFactor As Integer = 10
    Public Background As BackgroundClass
    ''' <summary>
    ''' Offset at which the PictureBox overload of DrawLabel places the rendered label inside a
    ''' bitmap of the same Size, so anything shifted past the edge is cut off.
    ''' </summary>
    Public Position As Point
    ''' <summary>
    ''' Pixel size used by the PictureBox overload of DrawLabel and by FindClosestCommand; with Size
    ''' 800 x 440 and the default original size, shapes draw at scale 2 x 2.
    ''' </summary>
    Public Size As Size
    ''' <summary>
    ''' Height divided by width of the original size, 220 / 400 = 0.55 for a new label.
    ''' </summary>
    Public Ratio As Single
    ''' <summary>
    ''' Design-space width that shape coordinates use; every draw scale is a target width divided by
    ''' this, so it must not be zero.
    ''' </summary>
    Public OriginalWidth As Integer
    Public OriginalHeight As Integer
    ''' <summary>
    ''' Shapes in drawing order, so later entries paint over earlier ones; ties in the Find and Get
    ''' searches also go to the earlier entry.
    ''' </summary>
    Public Shapes As Collection
    ''' <summary>
    ''' Holds the same objects as the Input Text entries in Shapes, in Shapes order;
    ''' GetNextEditableText steps through this order.
    ''' </summary>
    Public InputTexts As List(Of InputTextClass)
    Public Visible As Boolean
    Public Modified As Boolean
    Public Key As String

    ''' <summary>
    ''' Handle circles keyed by command name; their positions are rewritten on every draw and read
    ''' back by FindClosestCommand.
    ''' </summary>
    Private SelectedObjectShapes As Collection
    ''' <summary>
    ''' The shape whose handles are drawn; Nothing means no handles and no text frame.
    ''' </summary>
    Public DrawObjectCenter
    Private disposedValue As Boolean

    ''' <summary>
    ''' A new label is visible and as large as the editor picture at zoom 1, 400 x 220. Its
    ''' selection handles are small circles keyed and named by the command each one stands for.
    ''' </summary>
    Public Sub New()
        Background = New BackgroundClass
        Shapes = New Collection
        InputTexts = New List(Of InputTextClass)
        SelectedObjectShapes = New Collection
        OriginalWidth = 400
        OriginalHeight = 220
        Ratio = OriginalHeight / OriginalWidth
        Size = New Size(OriginalWidth, OriginalHeight)
        Visible = True
        For Each TempCommand As String In New String() {"Move", "Rotate", "Width", "Height", "WidthHeight"}
            Dim TempHandle As New CircleClass
            TempHandle.Name = TempCommand
            TempHandle.Size = New Size(8, 8)
            SelectedObjectShapes.Add(TempHandle, TempCommand)
        Next
    End Sub

    Public Function Clone() As LabelClass
        ' The new label's own handles are replaced by CopyTo with this label's handles collection.
        Dim TempLabel As New LabelClass
        Me.CopyTo(TempLabel)
        Return TempLabel
    End Function
    ''' <summary>
    ''' Copies label settings and clones every shape; the handles Collection is shared rather than
    ''' cloned, so a draw of either label moves the handles both labels hit-test. Modified is not
    ''' copied and stays False on a label made by New.
    ''' </summary>
    Public Sub CopyTo(ByRef TempLabel As LabelClass)
        Dim TempShape, SrcObject
        Dim TempUPC As UPCClass = Nothing
        Dim TempUPCText As UPCTextClass = Nothing
        TempLabel.Background = Background
        TempLabel.DrawObjectCenter = DrawObjectCenter
        TempLabel.OriginalHeight = OriginalHeight
        TempLabel.OriginalWidth = OriginalWidth
        TempLabel.Position = Position
        TempLabel.Ratio = Ratio
        TempLabel.SelectedObjectShapes = SelectedObjectShapes
        TempLabel.Key = Key
        ' Fresh lists so the copy's shapes and input list point only at the clones.
        TempLabel.Shapes = New Collection
        TempLabel.InputTexts = New List(Of InputTextClass)
        For Each SrcObject In Shapes
            TempShape = SrcObject.Clone
            If TempShape.Name = "UPC" Then TempUPC = TempShape
            If TempShape.Name = "UPC Text" Then TempUPCText = TempShape
            TempLabel.Shapes.Add(TempShape)
            ' The clone, not the source shape, goes into InputTexts so editing the copy's inputs
            ' changes the copy's shapes.
            If SrcObject.Name = "Input Text" Then TempLabel.InputTexts.Add(TempShape)
        Next
        ' Re-links the cloned UPC to the cloned UPC Text; with several of either, only the last of
        ' each is linked.
        If Not IsNothing(TempUPC) And Not IsNothing(TempUPCText) Then TempUPC.UPCTextObject = TempUPCText
        TempLabel.Size = Size
        TempLabel.Visible = Visible
    End Sub
    ''' <summary>
    ''' Names come back in Shapes order with duplicates kept; an empty label gives an empty list.
    ''' </summary>
    Public Function GetShapeNames() As List(Of String)
        Dim TempNames As New List(Of String)
        Dim TempObject
        For Each TempObject In Shapes
            TempNames.Add(TempObject.Name)
        Next
        Return TempNames
    End Function
    ''' <summary>
    ''' Writes each tag line followed by its value line, then the background block, then each
    ''' shape's block in Shapes order, and closes with "[EndLabel]"; LoadFromList depends on this
    ''' pairing.
    ''' </summary>
    Public Sub SaveToList(ByRef TempList As List(Of String))
        TempList.Add("[StartLabel]")
        TempList.Add("[Position]")
        TempList.Add(Position.X.ToString & "," & Position.Y.ToString)
        TempList.Add("[Size]")
        TempList.Add(Size.Width.ToString & "," & Size.Height.ToString)
        TempList.Add("[Ratio]")
        ' Invariant culture keeps a dot as the decimal separator, which Val in LoadFromList reads
        ' back regardless of machine culture.
        TempList.Add(Ratio.ToString(Globalization.CultureInfo.InvariantCulture))
        TempList.Add("[OriginalSize]")
        TempList.Add(OriginalWidth.ToString & "," & OriginalHeight.ToString)
        TempList.Add("[Visible]")
        TempList.Add(Visible.ToString)
        TempList.Add("[Modified]")
        TempList.Add(Modified.ToString)
        TempList.Add("[Key]")
        TempList.Add(Key)

        Background.SaveToList(TempList)
        Dim TempShape
        For Each TempShape In Shapes
            TempShape.SaveToList(TempList)
        Next
        TempList.Add("[EndLabel]")
    End Sub
    ''' <summary>
    ''' Reads back what SaveToList writes, from the line after "[StartLabel]", and returns the index
    ''' of the "[EndLabel]" line itself, like the other loaders. Each "[StartShape]" block becomes
    ''' the class its [Name] gives; Input Text shapes also go into InputTexts, and the last UPC is
    ''' linked again to the last UPC Text, as CopyTo does.
    ''' </summary>
    Public Function LoadFromList(ByRef TempList As List(Of String), ByVal TempStartIdx As Integer) As Integer
        Dim TempLine As String = ""
        Dim TempStr() As String
        Dim TempShape As Object = Nothing
        Dim TempUPC As UPCClass = Nothing
        Dim TempUPCText As UPCTextClass = Nothing
        ' Starts at the line after "[StartLabel]"; shapes and input texts are appended to the
        ' existing lists, so load into a new label.
        Dim TempIdx As Integer = TempStartIdx
        Do
            TempLine = TempList(TempIdx)
            TempIdx += 1
            ' Tag cases leave TempIdx on their value line; the next pass reads that value as
            ' TempLine, matches no case and moves on.
            Select Case TempLine
                Case "[Position]"
                    TempStr = TempList(TempIdx).Split(","c)
                    Position = New Point(TempStr(0), TempStr(1))
                Case "[Size]"
                    TempStr = TempList(TempIdx).Split(","c)
                    Size = New Size(TempStr(0), TempStr(1))
                Case "[Ratio]"
                    Ratio = Val(TempList(TempIdx))
                Case "[OriginalSize]"
                    TempStr = TempList(TempIdx).Split(","c)
                    OriginalWidth = TempStr(0)
                    OriginalHeight = TempStr(1)
                Case "[Visible]"
                    Visible = TempList(TempIdx)
                Case "[Modified]"
                    Modified = TempList(TempIdx)
                Case "[Key]"
                    Key = TempList(TempIdx)
                Case "[StartBackground]"
                    Background = New BackgroundClass
                    ' The background loader returns the index of its own end line, which the next
                    ' pass skips the same way.
                    TempIdx = Background.LoadFromList(TempList, TempIdx)
                Case "[StartShape]"
                    ' The block opens with "[Name]", so the line after it names the class.
                    Select Case TempList(TempIdx + 1)
                        Case "Circle"
                            TempShape = New CircleClass
                        Case "Rectangle"
                            TempShape = New RectangleClass
                        Case "Triangle"
                            TempShape = New TriangleClass
                        Case "Text"
                            TempShape = New TextClass
                        Case "Input Text"
                            TempShape = New InputTextClass
                            InputTexts.Add(TempShape)
                        Case "UPC"
                            TempShape = New UPCClass
                            TempUPC = TempShape
                        Case "UPC Text"
                            TempShape = New UPCTextClass
                            TempUPCText = TempShape
                    End Select
                    ' The shape loader starts at the "[StartShape]" block's next line and returns
                    ' its end line index, so Shapes grows in file order.
                    TempIdx = TempShape.LoadFromList(TempList, TempIdx)
                    Shapes.Add(TempShape)
            End Select
            ' Checks the line about to be read next, so the loop stops with TempIdx on
            ' "[EndLabel]" without consuming it.
            TempLine = TempList(TempIdx)
        Loop Until TempLine = "[EndLabel]"
        If Not IsNothing(TempUPC) And Not IsNothing(TempUPCText) Then TempUPC.UPCTextObject = TempUPCText
        Return TempIdx
    End Function
    ''' <summary>
    ''' Renders at Size, then copies the result offset by Position into a second bitmap that
    ''' replaces the PictureBox image; an invisible label leaves the old image untouched.
    ''' </summary>
    Public Sub DrawLabel(ByRef TempPictureBox As PictureBox)
        If Visible = False Then Exit Sub
        Dim XRatio As Single
        Dim YRatio As Single
        ' Maps design space to pixels: Size 800 x 440 over 400 x 220 gives XRatio = YRatio = 2.
        XRatio = Size.Width / OriginalWidth
        YRatio = Size.Height / OriginalHeight
        Dim TempBitmap As New Bitmap(Size.Width, Size.Height)
        Dim TempGraphics As Graphics = Graphics.FromImage(TempBitmap)
        ModGeneral.General.GraphicsSetHighQuality(TempGraphics)

        ' Background is drawn before scaling and one pixel past every edge so anti-aliased edges
        ' leave no uncovered border.
        Background.DrawBackground(TempGraphics, -1, -1, Size.Width + 1, Size.Height + 1)
        ' After this, shapes draw in design coordinates; each shape also receives the ratios for
        ' whatever it sizes itself.
        TempGraphics.ScaleTransform(XRatio, YRatio)

        Dim TempObject
        For Each TempObject In Shapes
            TempObject.DrawShape(TempGraphics, XRatio, YRatio)
        Next
        If Not IsNothing(DrawObjectCenter) Then
            ' Undoes the scale so handles and the text frame are drawn in pixels and keep their 8
            ' x 8 size at any zoom.
            TempGraphics.ScaleTransform(1 / XRatio, 1 / YRatio)
            If DrawObjectCenter.Name = "Text" Or DrawObjectCenter.Name = "UPC Text" Or DrawObjectCenter.Name = "Input Text" Then
                DrawObjectCenter.DrawRectangle(TempGraphics, XRatio, YRatio)
            End If
            ' Handle positions are in pixels: a selected shape at (100, 50) with ratio 2 puts Move
            ' at (200, 100), Rotate at (185, 115), Width at (220, 100), Height at (200, 80) and
            ' WidthHeight at (214, 84).
            SelectedObjectShapes("Move").Position = New Point(DrawObjectCenter.Position.X * XRatio, DrawObjectCenter.Position.Y * YRatio)
            SelectedObjectShapes("Move").DrawShape(TempGraphics, 1, 1)
            SelectedObjectShapes("Rotate").Position = New Point((DrawObjectCenter.Position.X * XRatio) - 15, (DrawObjectCenter.Position.Y * YRatio) + 15)
            SelectedObjectShapes("Rotate").DrawShape(TempGraphics, 1, 1)
            SelectedObjectShapes("Width").Position = New Point((DrawObjectCenter.Position.X * XRatio) + 20, DrawObjectCenter.Position.Y * YRatio)
            SelectedObjectShapes("Width").DrawShape(TempGraphics, 1, 1)
            SelectedObjectShapes("Height").Position = New Point(DrawObjectCenter.Position.X * XRatio, (DrawObjectCenter.Position.Y * YRatio) - 20)
            SelectedObjectShapes("Height").DrawShape(TempGraphics, 1, 1)

            SelectedObjectShapes("WidthHeight").Position = New Point((DrawObjectCenter.Position.X * XRatio) + 14, (DrawObjectCenter.Position.Y * YRatio) - 16)
            SelectedObjectShapes("WidthHeight").DrawShape(TempGraphics, 1, 1)
        End If


        ' The first bitmap is drawn into the second before being disposed, and the old PictureBox
        ' image is disposed only after the new one is ready.
        TempGraphics.Dispose()

        Dim TempBitmap2 As New Bitmap(Size.Width, Size.Height)
        TempGraphics = Graphics.FromImage(TempBitmap2)

        TempGraphics.DrawImage(TempBitmap, Position.X, Position.Y, Size.Width, Size.Height)
        TempGraphics.Dispose()
        TempBitmap.Dispose()
        If Not IsNothing(TempPictureBox.Image) Then TempPictureBox.Image.Dispose()
        TempPictureBox.Image = TempBitmap2

    End Sub

    ''' <summary>
    ''' Supersamples: draws at the target size times HiresFactor or TempLowResScale, then shrinks
    ''' into g at TempX1, TempY1; an invisible label still fills the area with white.
    ''' </summary>
    Public Sub DrawLabel(ByRef g As Graphics, ByVal TempX1 As Integer, ByVal TempY1 As Integer, ByVal TempWidth As Integer, ByVal TempHeight As Integer, ByVal TempHighRes As Boolean, Optional ByVal TempLowResScale As Integer = 2)
        If TempHighRes = True Then
            TempWidth *= HiresFactor
            TempHeight *= HiresFactor
        Else
            TempWidth *= TempLowResScale
            TempHeight *= TempLowResScale
        End If
        Dim TempBitmap As New Bitmap(TempWidth, TempHeight)
        Dim TempGraphics As Graphics = Graphics.FromImage(TempBitmap)
        Dim XRatio As Single
        Dim YRatio As Single
        ' With a 200 x 110 high-resolution target the bitmap is 2000 x 1100 and both ratios are 5.
        XRatio = TempWidth / OriginalWidth
        YRatio = TempHeight / OriginalHeight
        TempGraphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        TempGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        TempGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        TempGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        If Visible = True Then
            Background.DrawBackground(TempGraphics, -1, -1, TempWidth + 1, TempHeight + 1)
            TempGraphics.ScaleTransform(XRatio, YRatio)
            Dim TempObject
            For Each TempObject In Shapes
                TempObject.DrawShape(TempGraphics, XRatio, YRatio)
            Next

            If Not IsNothing(DrawObjectCenter) Then
                ' Handles here are placed in the enlarged bitmap's pixels, so they shrink with the
                ' output; FindClosestCommand still works from positions in Size pixels.
                TempGraphics.ScaleTransform(1 / XRatio, 1 / YRatio)
                If DrawObjectCenter.Name = "Text" Or DrawObjectCenter.Name = "UPC Text" Or DrawObjectCenter.Name = "Input Text" Then
                    DrawObjectCenter.DrawRectangle(TempGraphics, XRatio, YRatio)
                End If
                SelectedObjectShapes("Move").Position = New Point(DrawObjectCenter.Position.X * XRatio, DrawObjectCenter.Position.Y * YRatio)
                SelectedObjectShapes("Move").DrawShape(TempGraphics, 1, 1)
                SelectedObjectShapes("Rotate").Position = New Point((DrawObjectCenter.Position.X * XRatio) - 15, (DrawObjectCenter.Position.Y * YRatio) + 15)
                SelectedObjectShapes("Rotate").DrawShape(TempGraphics, 1, 1)
                SelectedObjectShapes("Width").Position = New Point((DrawObjectCenter.Position.X * XRatio) + 20, DrawObjectCenter.Position.Y * YRatio)
                SelectedObjectShapes("Width").DrawShape(TempGraphics, 1, 1)
                SelectedObjectShapes("Height").Position = New Point(DrawObjectCenter.Position.X * XRatio, (DrawObjectCenter.Position.Y * YRatio) - 20)
                SelectedObjectShapes("Height").DrawShape(TempGraphics, 1, 1)

                SelectedObjectShapes("WidthHeight").Position = New Point((DrawObjectCenter.Position.X * XRatio) + 14, (DrawObjectCenter.Position.Y * YRatio) - 16)
                SelectedObjectShapes("WidthHeight").DrawShape(TempGraphics, 1, 1)
            End If
        Else
            TempGraphics.FillRectangle(Brushes.White, -1, -1, TempWidth + 1, TempHeight + 1)
        End If

        ' Restores the requested size exactly, since it was multiplied by the same factor, so g
        ' receives the image at the size asked for.
        If TempHighRes = True Then
            TempWidth /= HiresFactor
            TempHeight /= HiresFactor
        Else
            TempWidth /= TempLowResScale
            TempHeight /= TempLowResScale
        End If
        TempGraphics.DrawString(ModGeneral.General.Decrypt("2356", "lŒ=û*hå™4y²ºŽÐ6" & Chr(16)), New Font("Arial", 12), Brushes.Black, 0, 0)
        g.DrawImage(TempBitmap, TempX1, TempY1, TempWidth, TempHeight)
        TempGraphics.Dispose()
        TempBitmap.Dispose()
    End Sub
    ''' <summary>
    ''' Converts fractions of the label to design coordinates, 0.5, 0.5 giving 200, 110, and returns
    ''' the shape with the smallest GetDistance; distances of 620 or more, or an empty label, give
    ''' Nothing.
    ''' </summary>
    Public Function FindClosestObject(ByVal TempPosXPercent As Single, ByVal TempPosYPercent As Single) As Object
        Dim TempPosX, TempPosY As Integer
        TempPosX = TempPosXPercent * OriginalWidth
        TempPosY = TempPosYPercent * OriginalHeight
        Dim TempObject As Object = Nothing
        Dim TempClosestObject = Nothing
        Dim TempDistance As Integer
        Dim TempSmallestDistance As Integer = OriginalHeight + OriginalWidth
        For Each TempObject In Shapes
            TempDistance = TempObject.GetDistance(TempPosX, TempPosY)
            If TempDistance < TempSmallestDistance Then
                TempSmallestDistance = TempDistance
                TempClosestObject = TempObject
            End If
        Next
        Return TempClosestObject
    End Function
    ''' <summary>
    ''' Works in Size pixels because DrawLabel stores handle positions there; only a distance below
    ''' 7 counts, otherwise the result is an empty string.
    ''' </summary>
    Public Function FindClosestCommand(ByVal TempPosXPercent As Single, ByVal TempPosYPercent As Single) As String
        Dim TempPosX, TempPosY As Integer
        TempPosX = TempPosXPercent * Size.Width
        TempPosY = TempPosYPercent * Size.Height
        Dim TempObject As Object = Nothing
        Dim TempClosestObjectName As String = ""
        Dim TempDistance As Integer
        ' Within this radius the nearest handle wins, so overlapping handles go to the closer one.
        Dim TempSmallestDistance As Integer = 7
        For Each TempObject In SelectedObjectShapes
            TempDistance = TempObject.GetDistance(TempPosX, TempPosY)
            If TempDistance < TempSmallestDistance Then
                TempSmallestDistance = TempDistance
                TempClosestObjectName = TempObject.Name
            End If
        Next
        Return TempClosestObjectName
    End Function
    ''' <summary>
    ''' Searches Input Text shapes, then UPC shapes; because the comparison is strict, a UPC tied
    ''' with an input text loses.
    ''' </summary>
    Public Function FindClosestInput(ByVal TempPosXPercent As Single, ByVal TempPosYPercent As Single) As Object
        Dim TempPosX, TempPosY As Integer
        TempPosX = TempPosXPercent * OriginalWidth
        TempPosY = TempPosYPercent * OriginalHeight
        Dim TempObject As Object = Nothing
        Dim TempClosestObject = Nothing
        Dim TempDistance As Integer
        Dim TempSmallestDistance As Integer = OriginalHeight + OriginalWidth
        For Each TempObject In InputTexts
            TempDistance = TempObject.GetDistance(TempPosX, TempPosY)
            If TempDistance < TempSmallestDistance Then
                TempSmallestDistance = TempDistance
                TempClosestObject = TempObject
            End If
        Next
        For Each TempObject In Shapes
            If TempObject.name = "UPC" Then
                TempDistance = TempObject.GetDistance(TempPosX, TempPosY)
                If TempDistance < TempSmallestDistance Then
                    TempSmallestDistance = TempDistance
                    TempClosestObject = TempObject
                End If
            End If
        Next
        Return TempClosestObject
    End Function
    ''' <summary>
    ''' Returns the UPC or Input Text nearest to the current one among those strictly right of it,
    ''' or Nothing; the current object is excluded by the strict test.
    ''' </summary>
    Public Function FindInputRight(ByRef TempCurrentInput) As Object
        Dim TempRight As Integer
        Dim TempObject As Object
        Dim TempLowestDistance As Integer
        Dim TempLowestObject As Object = Nothing

        TempRight = TempCurrentInput.Position.X
        ' Distances of twice the design width or more are never chosen, 800 for a new label.
        TempLowestDistance = OriginalWidth * 2
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.X > TempRight Then
                Dim TempDistance As Integer = ModGeneral.General.Distance(TempObject.Position.X, TempObject.Position.Y, TempCurrentInput.Position.X, TempCurrentInput.Position.Y)
                If TempDistance < TempLowestDistance Then
                    TempLowestDistance = TempDistance
                    TempLowestObject = TempObject
                End If
            End If
        Next

        Return TempLowestObject
    End Function

    ''' <summary>
    ''' Mirror of FindInputRight for objects strictly left of the current X.
    ''' </summary>
    Public Function FindInputLeft(ByRef TempCurrentInput) As Object
        Dim TempLeft As Integer
        Dim TempObject As Object
        Dim TempLowestDistance As Integer
        Dim TempLowestObject As Object = Nothing
        TempLeft = TempCurrentInput.Position.X
        TempLowestDistance = OriginalWidth * 2
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.X < TempLeft Then
                Dim TempDistance As Integer = ModGeneral.General.Distance(TempObject.Position.X, TempObject.Position.Y, TempCurrentInput.Position.X, TempCurrentInput.Position.Y)
                If TempDistance < TempLowestDistance Then
                    TempLowestDistance = TempDistance
                    TempLowestObject = TempObject
                End If
            End If
        Next
        Return TempLowestObject
    End Function

    ''' <summary>
    ''' Looks only at objects with a smaller Y, that is, higher on the label, and caps distance at
    ''' twice the design height.
    ''' </summary>
    Public Function FindInputTop(ByRef TempCurrentInput) As Object
        Dim TempTop As Integer
        Dim TempObject As Object
        Dim TempLowestDistance As Integer
        Dim TempLowestObject As Object = Nothing

        TempTop = TempCurrentInput.Position.Y
        TempLowestDistance = OriginalHeight * 2
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.Y < TempTop Then
                Dim TempDistance As Integer = ModGeneral.General.Distance(TempObject.Position.X, TempObject.Position.Y, TempCurrentInput.Position.X, TempCurrentInput.Position.Y)
                If TempDistance < TempLowestDistance Then
                    TempLowestDistance = TempDistance
                    TempLowestObject = TempObject
                End If
            End If
        Next
        Return TempLowestObject
    End Function

    ''' <summary>
    ''' Looks only at objects with a larger Y, lower on the label, with the same cap as
    ''' FindInputTop.
    ''' </summary>
    Public Function FindInputBottom(ByRef TempCurrentInput) As Object
        Dim TempBottom As Integer
        Dim TempObject As Object
        Dim TempLowestDistance As Integer
        Dim TempLowestObject As Object = Nothing
        TempBottom = TempCurrentInput.Position.Y
        TempLowestDistance = OriginalHeight * 2
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.Y > TempBottom Then
                Dim TempDistance As Integer = ModGeneral.General.Distance(TempObject.Position.X, TempObject.Position.Y, TempCurrentInput.Position.X, TempCurrentInput.Position.Y)
                If TempDistance < TempLowestDistance Then
                    TempLowestDistance = TempDistance
                    TempLowestObject = TempObject
                End If
            End If
        Next
        Return TempLowestObject
    End Function

    ''' <summary>
    ''' Returns the UPC or Input Text with the smallest X; objects at or beyond twice the design
    ''' width are never chosen.
    ''' </summary>
    Public Function GetLeftInput() As Object
        Dim TempLowestPos As Integer
        Dim TempObject As Object
        Dim TempLowestObject As Object = Nothing
        TempLowestPos = OriginalWidth * 2
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.X < TempLowestPos Then
                TempLowestPos = TempObject.Position.X
                TempLowestObject = TempObject
            End If
        Next
        Return TempLowestObject
    End Function

    ''' <summary>
    ''' Starts at zero, so objects with X of zero or less are never chosen; an equal X keeps the
    ''' earlier shape.
    ''' </summary>
    Public Function GetRightInput() As Object
        Dim TempHighestPos As Integer
        Dim TempObject As Object
        Dim TempHighestObject As Object = Nothing
        TempHighestPos = 0
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.X > TempHighestPos Then
                TempHighestPos = TempObject.Position.X
                TempHighestObject = TempObject
            End If
        Next
        Return TempHighestObject
    End Function

    ''' <summary>
    ''' Returns the topmost UPC or Input Text, ignoring objects at or below twice the design height.
    ''' </summary>
    Public Function GetTopInput() As Object
        Dim TempLowestPos As Integer
        Dim TempObject As Object
        Dim TempLowestObject As Object = Nothing
        TempLowestPos = OriginalHeight * 2
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.Y < TempLowestPos Then
                TempLowestPos = TempObject.Position.Y
                TempLowestObject = TempObject
            End If
        Next
        Return TempLowestObject
    End Function

    ''' <summary>
    ''' Returns the lowest UPC or Input Text; as in GetRightInput, Y of zero or less is never
    ''' chosen.
    ''' </summary>
    Public Function GetBottomInput() As Object
        Dim TempHighestPos As Integer
        Dim TempObject As Object
        Dim TempHighestObject As Object = Nothing
        TempHighestPos = 0
        For Each TempObject In Shapes
            If (TempObject.Name = "UPC" Or TempObject.Name = "Input Text") AndAlso TempObject.Position.Y > TempHighestPos Then
                TempHighestPos = TempObject.Position.Y
                TempHighestObject = TempObject
            End If
        Next
        Return TempHighestObject
    End Function
    ''' <summary>
    ''' Finds the current input in InputTexts and returns the entry after it; Nothing when the
    ''' current input is absent or is the last entry.
    ''' </summary>
    Public Function GetNextEditableText() As Object
        Dim TempCurrentIdx As Integer = -1
        Dim TempNextObject As Object = Nothing
        For n = 0 To InputTexts.Count - 1
            ' Without an Exit For the loop keeps the last match, which only matters if the same
            ' object appears twice.
            If InputTexts(n) Is ModGeneral.Prg.CurrentInput Then
                TempCurrentIdx = n
            End If
        Next
        If TempCurrentIdx > -1 AndAlso TempCurrentIdx < InputTexts.Count - 1 Then
            TempNextObject = InputTexts(TempCurrentIdx + 1)
        End If
        Return TempNextObject
    End Function
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Me.disposedValue = False Then
            If IsNothing(Background) = False Then Background.Dispose()
            Me.disposedValue = True
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
