' Handles the mouse and menu actions of the label designer: picking, dragging, resizing and
' rotating shapes on the label picture, and adding labels, shapes and backgrounds. A press on
' picLabel stores the press point, the nearest object, its position, angle and size, and the
' handle command under the cursor in the form's Temp fields. Later moves with the left button
' compute each step from that stored state, so a drag only works after a press has set it.
' TempAllowSelection decides whether the pointer picks a new object or keeps editing the one
' already held. Each change ends with DrawCurrentLabel, and most additions also call
' FillShapesList to refill the shape list.
Imports System.ComponentModel

Partial Public Class fLabelsSetup
    Inherits System.Windows.Forms.Form

    Private Sub picLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLabel.MouseDown
        ' The press point is the fixed origin for every later drag step, so a drag does not build
        ' up error from one move to the next.
        TempCurrentPosX = e.X
        TempCurrentPosY = e.Y
        TempMouseMovePosX = e.X
        TempMouseMovePosY = e.Y
        ' Coordinates are passed as fractions of the picture size, so the lookup does not depend
        ' on zoom. For example, a click at X 150 on a picture 300 wide passes 0.5. When selection
        ' is not allowed, the object held from before stays selected.
        If TempAllowSelection Then TempSelectedObject = TempCurrentLabel.FindClosestObject(e.X / sender.size.width, e.Y / sender.size.height)
        If Not IsNothing(TempSelectedObject) Then
            ' These values are taken before any drag, because MouseMove always adds the drag
            ' offset to them rather than to the live values.
            TempOldPosition = TempSelectedObject.Position
            TempOldAngle = TempSelectedObject.Angle
            TempOldWidth = TempSelectedObject.Size.Width
            TempOldHeight = TempSelectedObject.Size.height
            ' The command names the handle nearest the press, such as "Rotate" or "Width". Any
            ' other value falls through to a move in MouseMove.
            TempCurrentCommand = TempCurrentLabel.FindClosestCommand(e.X / sender.size.width, e.Y / sender.size.height)
        End If
    End Sub

    Private Sub picLabel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLabel.MouseMove
        TempMouseMovePosX = e.X
        TempMouseMovePosY = e.Y
        If e.Button = MouseButtons.Left And Not IsNothing(TempSelectedObject) Then
            Select Case TempCurrentCommand
                Case "Rotate"
                    ' Both points share the row e.Y, so only horizontal travel from the press
                    ' point counts, whatever the vertical motion.
                    Dim TempRotation As Single = General.Distance(TempCurrentPosX, e.Y, e.X, e.Y)
                    ' Distance gives no direction, so a drag to the left of the press point is
                    ' made negative.
                    If TempCurrentPosX > e.X Then TempRotation = -TempRotation
                    TempSelectedObject.Angle = Int(TempOldAngle + TempRotation)
                Case "Width"
                    Dim TempDistance As Single = General.Distance(TempCurrentPosX, e.Y, e.X, e.Y)
                    If TempCurrentPosX > e.X Then TempDistance = -TempDistance
                    Dim TempNewWidth As Single = TempOldWidth + TempDistance
                    ' The side cannot shrink below three corner radii plus 2. For example, a
                    ' radius of 4 keeps the width at least 14.
                    If TempNewWidth < (TempSelectedObject.Radius * 3 + 2) Then TempNewWidth = (TempSelectedObject.Radius * 3 + 2)
                    TempSelectedObject.Size = New Size(TempNewWidth, TempSelectedObject.Size.Height)
                Case "Height"
                    ' Height also follows horizontal travel, the same as the width handle.
                    Dim TempDistance As Single = General.Distance(TempCurrentPosX, e.Y, e.X, e.Y)
                    If TempCurrentPosX > e.X Then TempDistance = -TempDistance
                    Dim TempNewHeight As Single = TempOldHeight + TempDistance
                    If TempNewHeight < (TempSelectedObject.Radius * 3 + 2) Then TempNewHeight = (TempSelectedObject.Radius * 3 + 2)
                    TempSelectedObject.Size = New Size(TempSelectedObject.Size.width, TempNewHeight)
                Case "WidthHeight"
                    Dim TempDistance As Single = General.Distance(TempCurrentPosX, e.Y, e.X, e.Y)
                    If TempCurrentPosX > e.X Then TempDistance = -TempDistance
                    ' This case starts from the stored height only and sets both sides to it, so
                    ' the shape becomes square.
                    Dim TempNewHeight As Single = TempOldHeight + TempDistance
                    If TempNewHeight < (TempSelectedObject.Radius * 3 + 2) Then TempNewHeight = (TempSelectedObject.Radius * 3 + 2)
                    TempSelectedObject.Size = New Size(TempNewHeight, TempNewHeight)
                Case Else
                    ' The mouse offset is scaled from picture pixels to label units. For example,
                    ' with OriginalWidth 400 on a picture 800 wide, a 100 px drag moves the object
                    ' 50 units.
                    TempSelectedObject.Position = New Point(TempOldPosition.X + (((e.X - TempCurrentPosX) * TempCurrentLabel.OriginalWidth) / picLabel.Width), TempOldPosition.Y + (((e.Y - TempCurrentPosY) * TempCurrentLabel.OriginalHeight) / picLabel.Height))
            End Select
            ' The corner radius is limited by the shorter side. For example, a 30 by 60 shape
            ' allows a radius of at most 8.
            If TempSelectedObject.Size.width < TempSelectedObject.Size.Height Then
                hscrollCornerRadius.Maximum = Int(TempSelectedObject.Size.Width / 3 - 2)
            Else
                hscrollCornerRadius.Maximum = Int(TempSelectedObject.Size.Height / 3 - 2)
            End If
            hscrollCornerRadius.Minimum = 0
            ' Shown as a percent of the label. For example, X 50 on a label 200 wide displays
            ' "25.00".
            tPosX.Text = Format(TempSelectedObject.Position.X / TempCurrentLabel.OriginalWidth * 100, "##0.00")
            ' Height, like the other sizes below, is shown as a percent of the label's unzoomed
            ' size. The angle is shown as it is stored.
            tPosY.Text = Format(TempSelectedObject.Position.Y / TempCurrentLabel.OriginalHeight * 100, "##0.00")
            tWidth.Text = Format(TempSelectedObject.size.Width / TempCurrentLabel.OriginalWidth * 100, "##0.00")
            tHeight.Text = Format(TempSelectedObject.size.height / TempCurrentLabel.OriginalHeight * 100, "##0.00")
            tAngle.Text = Format(TempSelectedObject.Angle, "##0.00")
            groupPlacement.Refresh()
            ' The fields are refreshed and the label is redrawn on every move, so the controls
            ' follow the drag live.
            DrawCurrentLabel()
        End If
        ' With no button held, the move is only a hover. The nearest object is picked again and
        ' passed to the label as DrawObjectCenter for drawing.
        If e.Button = MouseButtons.None Then
            If Not IsNothing(TempCurrentLabel) Then
                If TempAllowSelection Then TempSelectedObject = TempCurrentLabel.FindClosestObject(e.X / sender.size.width, e.Y / sender.size.height)
                If Not IsNothing(TempSelectedObject) Then TempCurrentLabel.DrawObjectCenter = TempSelectedObject
                DrawCurrentLabel()
            End If
        End If
        ' This runs after every move, whether the move was a drag, a hover or neither.
        HighlightSelectedObject()
    End Sub

    Private Sub picLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLabel.MouseLeave

    End Sub

    Private Sub bBackSetup_Click(sender As System.Object, e As System.EventArgs) Handles bBackSetup.Click
        ' The ratio is set before the dialog opens. The template strip is rebuilt only when the
        ' dialog returns OK.
        fBackSetup.LabelRatio = 0.5
        If fBackSetup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ShowBackTemplates()
        End If
    End Sub

    Private Sub picBackTemplate_Click(sender As System.Object, e As System.EventArgs) Handles picBackTemplate.Click
        ' Val turns a tag that is missing or not a number into 0, so such a click picks the first
        ' template.
        Dim TempValue As Integer = Val(sender.Tag)
        ' While selection is allowed, the background goes to the whole label. While an object is
        ' held, it goes to that object.
        If TempAllowSelection Then
            TempCurrentLabel.Background = Prg.BackgroundTemplates(TempValue)
        Else
            TempSelectedObject.Background = Prg.BackgroundTemplates(TempValue)
        End If
        DrawCurrentLabel()
    End Sub

    Private Sub mAddLabel_Click(sender As System.Object, e As System.EventArgs) Handles mAddLabel.Click
        If fAddLabel.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim TempLabelSize As SizeF = fAddLabel.LabelSize
            ' A size of zero or less in either direction is ignored, so Ratio never divides by
            ' zero.
            If TempLabelSize.Width > 0 And TempLabelSize.Height > 0 Then
                Dim TempNewLabel As New LabelClass
                TempCurrentLabel = TempNewLabel
                ' For example, a 100 by 50 label has a ratio of 0.5. A picture 400 wide then
                ' becomes 200 high.
                TempCurrentLabel.Ratio = TempLabelSize.Height / TempLabelSize.Width
                picLabel.Height = picLabel.Width * TempCurrentLabel.Ratio
                TempCurrentLabel.OriginalHeight = TempCurrentLabel.OriginalWidth * TempCurrentLabel.Ratio
                TempWorkLabels.Add(TempNewLabel)
                ShowLabelTemplates(TempWorkLabels)
                TempAllowSelection = True
                DrawCurrentLabel()
                ' The handler is called directly with the last thumbnail in the strip as sender
                ' and Nothing as its arguments.
                Dim TempLabelTemplatePicture As PictureBox = flowLabelTemplates.Controls(flowLabelTemplates.Controls.Count - 1)
                picLabelTemplate_Click(TempLabelTemplatePicture, Nothing)
            End If
        End If
    End Sub

    Private Sub mAddCurrentLabel_Click(sender As System.Object, e As System.EventArgs) Handles mAddCurrentLabel.Click
        If Not IsNothing(fMain.TempCurrentLabel) Then
            ' The main form's current label is cloned, so edits here act on the copy.
            TempCurrentLabel = fMain.TempCurrentLabel.Clone
            picLabel.Height = picLabel.Width * TempCurrentLabel.Ratio
            TempCurrentLabel.OriginalHeight = TempCurrentLabel.OriginalWidth * TempCurrentLabel.Ratio
            TempWorkLabels.Add(TempCurrentLabel)
            TempCurrentFlowPicture = New PictureBox
            ' A single thumbnail is built by hand instead of rebuilding the strip. It copies the
            ' template picture's width and border, and its height follows the label's ratio.
            Dim TempFlowHeight As Integer = picLabelTemplate.Width * TempCurrentLabel.Ratio
            TempCurrentFlowPicture.Size = New Size(picLabelTemplate.Size.Width, TempFlowHeight)
            TempCurrentFlowPicture.BorderStyle = picLabelTemplate.BorderStyle
            ' The tag is the label's index in TempWorkLabels. The click handler added below uses
            ' it to find the label.
            TempCurrentFlowPicture.Tag = Format(TempWorkLabels.Count - 1, "")
            TempCurrentFlowPicture.Image = New Bitmap(picLabelTemplate.Width, TempFlowHeight)
            flowLabelTemplates.Controls.Add(TempCurrentFlowPicture)
            AddHandler TempCurrentFlowPicture.Click, AddressOf picLabelTemplate_Click
            TempAllowSelection = True
            DrawCurrentLabel()
            FillShapesList()
        Else
            MsgBox("No label selected in the page.")
        End If
    End Sub

    Private Sub mAddShapeCircle_Click(sender As System.Object, e As System.EventArgs) Handles mAddShapeCircle.Click
        Dim TempNewShape As New CircleClass
        ' The centre of the picture is divided by the zoom to get unzoomed label coordinates. For
        ' example, a picture 600 wide at zoom 1.5 gives X 200.
        TempNewShape.Position.X = picLabel.Width / 2 * (1 / Val(comboZoom.Text))
        TempNewShape.Position.Y = picLabel.Height / 2 * (1 / Val(comboZoom.Text))
        TempCurrentLabel.Shapes.Add(TempNewShape)
        DrawCurrentLabel()
        FillShapesList()
    End Sub

    Private Sub mAddShapeRectangle_Click(sender As System.Object, e As System.EventArgs) Handles mAddShapeRectangle.Click
        Dim TempNewShape As New RectangleClass
        TempNewShape.Position.X = picLabel.Width / 2 * (1 / Val(comboZoom.Text))
        TempNewShape.Position.Y = picLabel.Height / 2 * (1 / Val(comboZoom.Text))
        ' A radius of 0 gives the new rectangle square corners.
        TempNewShape.Radius = 0
        TempCurrentLabel.Shapes.Add(TempNewShape)
        DrawCurrentLabel()
        FillShapesList()
    End Sub

    Private Sub mstripAddUPC_Click(sender As System.Object, e As System.EventArgs) Handles mstripAddUPC.Click
        Dim TempNewShape As New UPCClass
        TempNewShape.Position.X = picLabel.Width / 2 * (1 / Val(comboZoom.Text))
        TempNewShape.Position.Y = picLabel.Height / 2 * (1 / Val(comboZoom.Text))
        TempCurrentLabel.Shapes.Add(TempNewShape)
        DrawCurrentLabel()
        FillShapesList()
    End Sub

    Private Sub mstripAddUPCText_Click(sender As System.Object, e As System.EventArgs) Handles mstripAddUPCText.Click
        Dim TempShape
        Dim TempUPCShape As UPCClass = Nothing
        ' Shapes are matched by Name, and when several are named "UPC" the last one wins.
        For Each TempShape In TempCurrentLabel.Shapes
            If TempShape.Name = "UPC" Then TempUPCShape = TempShape
        Next
        If Not IsNothing(TempUPCShape) Then
            ' The measuring surface is a copy of the label image, and it is disposed as soon as
            ' "Text" has been measured in Arial 20.
            Dim BMP As New Bitmap(picLabel.Image)
            Dim G As Graphics = Graphics.FromImage(BMP)
            Dim TempMeasureFont As New Font("Arial", 20)
            Dim SizeF As SizeF = G.MeasureString("Text", TempMeasureFont)
            TempMeasureFont.Dispose()
            G.Dispose()
            BMP.Dispose()
            TempShape = New UPCTextClass
            TempShape.Value = "Text"
            TempShape.Size = New Size(SizeF.Width + 2, SizeF.Height + 2)
            TempShape.Position = New Point(picLabel.Width / 2 * (1 / Val(comboZoom.Text)), picLabel.Height / 2 * (1 / Val(comboZoom.Text)))
            ' The text shape is linked to the UPC shape and also added to the label's own shape
            ' list.
            TempUPCShape.UPCTextObject = TempShape
            TempCurrentLabel.Shapes.Add(TempShape)
            DrawCurrentLabel()
        Else
            MsgBox("Please add a UPC code first.")
        End If
        ' The list is refilled even when no UPC shape was found.
        FillShapesList()
    End Sub

    Private Sub mstripAddText_Click(sender As System.Object, e As System.EventArgs) Handles mstripAddText.Click
        Dim TempNewShape As New TextClass
        TempNewShape.Value = "Text"
        AddTextShape(TempNewShape)
    End Sub

    Private Sub mstripAddInputText_Click(sender As System.Object, e As System.EventArgs) Handles mstripAddInputText.Click
        Dim TempNewShape As New InputTextClass
        ' Edit mode on the page finds the inputs of a label in InputTexts.
        TempCurrentLabel.InputTexts.Add(TempNewShape)
        AddTextShape(TempNewShape)
    End Sub

    ''' <summary>
    ''' Puts a text shape at the picture's centre, sized to its measured text with a 2 px margin, as
    ''' the UPC text is.
    ''' </summary>
    Private Sub AddTextShape(ByVal TempNewShape As GeneralShapeClass)
        ' The 1 by 1 bitmap exists only to give a Graphics object for measuring the text in the
        ' shape's own font.
        Dim G As Graphics = Graphics.FromImage(New Bitmap(1, 1))
        Dim SizeF As SizeF = G.MeasureString(TempNewShape.Value, TempNewShape.Font)
        G.Dispose()
        TempNewShape.Size = New Size(SizeF.Width + 2, SizeF.Height + 2)
        TempNewShape.Position = New Point(picLabel.Width / 2 * (1 / Val(comboZoom.Text)), picLabel.Height / 2 * (1 / Val(comboZoom.Text)))
        TempCurrentLabel.Shapes.Add(TempNewShape)
        DrawCurrentLabel()
        FillShapesList()
    End Sub

    Private Sub comboZoom_TextChanged(sender As System.Object, e As System.EventArgs) Handles comboZoom.TextChanged
        Dim TempZoom As Single = Val(comboZoom.Text)
        ' Text that Val reads as zero or less, including text that is not a number, leaves the
        ' size unchanged.
        If TempZoom > 0 Then
            ' For example, OriginalWidth 400 at zoom 2 gives a picture 800 wide. The label's Size
            ' is then set to match the picture, so drawing uses the zoomed size.
            picLabel.Size = New Size(TempCurrentLabel.OriginalWidth * TempZoom, TempCurrentLabel.OriginalHeight * TempZoom)
            TempCurrentLabel.Size = picLabel.Size
            DrawCurrentLabel()
        End If
    End Sub

    Private Sub menustripPicLabel_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles menustripPicLabel.Opening
        ' Both paste items are enabled only while a cut object is waiting.
        If Not IsNothing(TempCutObject) Then
            mstripPaste.Enabled = True
            mstripPasteHere.Enabled = True
        Else
            mstripPaste.Enabled = False
            mstripPasteHere.Enabled = False
        End If
        ' Deselect is offered only while an object is held, that is, while selection is not
        ' allowed.
        mstripDeselect.Enabled = Not TempAllowSelection
    End Sub
End Class
