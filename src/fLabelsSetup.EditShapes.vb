' Context-menu, toolbar and property-panel handlers for editing the shapes on the current label.
' Clicks are matched to a shape, which is held in TempSelectedObject; then each property control
' writes straight into that shape and calls DrawCurrentLabel to repaint. Menu actions that change
' TempCurrentLabel.Shapes also call FillShapesList so the list matches the new order. Cut and Copy
' put an object in TempCutObject, and either paste handler builds a new shape from it. The
' property handlers expect a shape to be selected before they run.
Imports System.Math

Partial Public Class fLabelsSetup
    Inherits System.Windows.Forms.Form

    Private Sub mstripSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripSelect.Click
        TempAllowSelection = False

        ' Mouse pixels are divided by the picture size to get fractions of the label. For example,
        ' x = 150 on a picture 300 wide is passed as 0.5.
        TempSelectedObject = TempCurrentLabel.FindClosestObject(TempMouseMovePosX / picLabel.Width, TempMouseMovePosY / picLabel.Height)
        If Not IsNothing(TempSelectedObject) Then
            ShowSelectedObjectProperties()
            ' Records the shape's position, angle, width and height as they were when it was
            ' selected.
            TempOldPosition = TempSelectedObject.Position
            TempOldAngle = TempSelectedObject.Angle
            TempOldWidth = TempSelectedObject.Size.Width
            TempOldHeight = TempSelectedObject.size.height
            TempCurrentCommand = TempCurrentLabel.FindClosestCommand(TempMouseMovePosX / picLabel.Width, TempMouseMovePosY / picLabel.Height)
        End If
    End Sub

    Private Sub mstripDeselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripDeselect.Click
        ' Selecting clears this flag to hold the current selection; deselect, cut, delete and
        ' paste set it back.
        TempAllowSelection = True
        flowProperties.Visible = False
    End Sub

    Private Sub mstripBringToFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripBringToFront.Click
        If Not IsNothing(TempSelectedObject) Then

            ' Shapes uses 1-based indexes. Removing the shape and adding it again with no position
            ' puts it last.
            TempCurrentLabel.Shapes.Remove(ModGeneral.General.FindObjectInCollection(TempCurrentLabel.Shapes, TempSelectedObject))
            TempCurrentLabel.Shapes.Add(TempSelectedObject)

            DrawCurrentLabel()
            FillShapesList()
        End If
    End Sub

    Private Sub mstripSendToBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripSendToBack.Click
        If Not IsNothing(TempSelectedObject) Then

            TempCurrentLabel.Shapes.Remove(ModGeneral.General.FindObjectInCollection(TempCurrentLabel.Shapes, TempSelectedObject))
            ' The third argument is Before = 1, so the shape becomes the first item.
            TempCurrentLabel.Shapes.Add(TempSelectedObject, Nothing, 1)

            DrawCurrentLabel()
            FillShapesList()
        End If
    End Sub

    Private Sub mstripMoveForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripMoveForward.Click
        If Not IsNothing(TempSelectedObject) Then

            Dim TempIndex As Integer = ModGeneral.General.FindObjectInCollection(TempCurrentLabel.Shapes, TempSelectedObject)
            If TempIndex < TempCurrentLabel.Shapes.Count Then
                TempCurrentLabel.Shapes.Remove(TempIndex)
                ' Add is called after Remove with After = TempIndex. From index 2 of 4, the shape
                ' ends at 3, one step toward the end.
                TempCurrentLabel.Shapes.Add(TempSelectedObject, Nothing, Nothing, TempIndex)
                DrawCurrentLabel()
                FillShapesList()
            End If
        End If
    End Sub

    Private Sub mstripMoveBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripMoveBack.Click
        If Not IsNothing(TempSelectedObject) Then

            Dim TempIndex As Integer = ModGeneral.General.FindObjectInCollection(TempCurrentLabel.Shapes, TempSelectedObject)
            ' Index 1 is already first. From 3, removing it and inserting it before 2 puts it at
            ' 2.
            If TempIndex > 1 Then
                TempCurrentLabel.Shapes.Remove(TempIndex)
                TempCurrentLabel.Shapes.Add(TempSelectedObject, Nothing, TempIndex - 1)
                DrawCurrentLabel()
                FillShapesList()
            End If
        End If
    End Sub

    Private Sub mstripCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripCut.Click
        If Not IsNothing(TempSelectedObject) Then
            ' Cut keeps the live object, not a clone. Paste then builds a fresh instance from it,
            ' so the cut object itself is never put back.
            TempCutObject = TempSelectedObject

            TempCurrentLabel.Shapes.Remove(ModGeneral.General.FindObjectInCollection(TempCurrentLabel.Shapes, TempSelectedObject))

            'Disattach UPC Text from UPC
            If TempCutObject.Name = "UPC Text" Then
                For Each TempShape In TempCurrentLabel.Shapes
                    ' This clears the link on every shape named UPC, not only on the one that
                    ' owned this text.
                    If TempShape.Name = "UPC" Then TempShape.UPCTextObject = Nothing
                Next
            End If

            'Remove input texts
            If TempCutObject.Name = "Input Text" Then
                TempCurrentLabel.InputTexts.Remove(TempSelectedObject)
            End If

            TempAllowSelection = True

            FillShapesList()
            DrawCurrentLabel()
        End If
    End Sub

    Private Sub mstripCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripCopy.Click
        If Not IsNothing(TempSelectedObject) Then
            ' Copy stores a clone, so later edits to the selected shape do not change what gets
            ' pasted.
            TempCutObject = TempSelectedObject.Clone
        End If
    End Sub

    Private Sub mstripPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripPaste.Click
        If Not IsNothing(TempCutObject) Then
            Dim TempPasteObject
            ' A new object of the matching class is chosen by its Name, and CopyTo fills it. Each
            ' paste therefore adds a separate object, even when the same cut or copy is pasted
            ' several times.
            Select Case TempCutObject.Name
                Case "Circle"
                    TempPasteObject = New CircleClass
                Case "Rectangle"
                    TempPasteObject = New RectangleClass
                Case "Text"
                    TempPasteObject = New TextClass
                Case "Input Text"
                    TempPasteObject = New InputTextClass
                Case "UPC"
                    TempPasteObject = New UPCClass
                Case "UPC Text"
                    TempPasteObject = New UPCTextClass
            End Select
            TempCutObject.CopyTo(TempPasteObject)
            TempCurrentLabel.Shapes.Add(TempPasteObject)

            If TempPasteObject.Name = "Input Text" Then
                ' Input texts are listed in two places: Shapes and the label's InputTexts. Both
                ' must be kept in step.
                TempCurrentLabel.InputTexts.Add(TempPasteObject)
            End If

            TempAllowSelection = True

            FillShapesList()
            DrawCurrentLabel()
        End If
    End Sub

    Private Sub mstripPasteHere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripPasteHere.Click
        If Not IsNothing(TempCutObject) Then
            Dim TempPasteObject
            ' Clone gives a separate object on each paste, so TempCutObject stays available for
            ' the next paste.
            TempPasteObject = TempCutObject.Clone
            ' The click is in the zoomed picture's pixels; shapes keep their position in label units.
            TempPasteObject.Position = New Point(TempCurrentPosX * TempCurrentLabel.OriginalWidth / picLabel.Width, TempCurrentPosY * TempCurrentLabel.OriginalHeight / picLabel.Height)
            TempCurrentLabel.Shapes.Add(TempPasteObject)

            If TempPasteObject.Name = "Input Text" Then
                TempCurrentLabel.InputTexts.Add(TempPasteObject)
            End If

            FillShapesList()
            DrawCurrentLabel()
        End If
    End Sub

    Private Sub mstripDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mstripDelete.Click
        If Not IsNothing(TempSelectedObject) Then

            'Disattach UPC Text from UPC
            If TempSelectedObject.Name = "UPC Text" Then
                ' Deleting a UPC Text first clears the text link on every UPC shape, so the UPC
                ' check below will allow them to be deleted.
                For Each TempShape In TempCurrentLabel.Shapes
                    If TempShape.Name = "UPC" Then
                        TempShape.UPCTextObject = Nothing
                    End If
                Next
            End If

            If TempSelectedObject.Name = "UPC" Then
                ' A UPC that still has a linked text is not removed. The message is shown, but the
                ' handlers after this still run and refresh the view.
                If Not IsNothing(TempSelectedObject.UPCTextObject) Then
                    MsgBox("Please remove UPC Text first.")
                Else
                    TempCurrentLabel.Shapes.Remove(ModGeneral.General.FindObjectInCollection(TempCurrentLabel.Shapes, TempSelectedObject))
                End If
            Else
                TempCurrentLabel.Shapes.Remove(ModGeneral.General.FindObjectInCollection(TempCurrentLabel.Shapes, TempSelectedObject))
            End If

            'Remove input texts
            If TempSelectedObject.Name = "Input Text" Then
                TempCurrentLabel.InputTexts.Remove(TempSelectedObject)
            End If

            TempAllowSelection = True

            FillShapesList()
            DrawCurrentLabel()
        End If
    End Sub

    Private Sub hscrollBorderWidth_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hscrollBorderWidth.Scroll
        ' The scroll value is used directly as the pen width.
        TempSelectedObject.Border.Width = e.NewValue
        lBorderWidth.Text = e.NewValue.ToString

        DrawCurrentLabel()
    End Sub

    Private Sub bBorderColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBorderColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            picBorderColor.BackColor = ColorDialog1.Color
            ' Only the RGB values come from the dialog. The old alpha is kept, so transparency set
            ' in tTransparency stays after a colour change.
            TempSelectedObject.Border.Color = System.Drawing.Color.FromArgb(TempSelectedObject.Border.Color.A, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            DrawCurrentLabel()
        End If
    End Sub

    Private Sub tTransparency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tTransparency.TextChanged
        ' Val reads the leading number in the text, and non-numeric text gives 0. The value is
        ' then clamped to 0–100.
        Dim TempValue As Single = Val(tTransparency.Text)
        If TempValue < 0 Then TempValue = 0
        If TempValue > 100 Then TempValue = 100

        ' The text is rewritten only if it differs from the clamped value. A trailing "." is
        ' allowed so the user can type "12." on the way to "12.5". Rewriting the text fires this
        ' handler again, and that second pass matches and stops.
        If tTransparency.Text <> Format(TempValue) And tTransparency.Text <> (Format(TempValue) & ".") Then tTransparency.Text = Format(TempValue)

        Dim TempOldBorder As Pen = TempSelectedObject.Border
        ' Alpha is 255 minus the percentage of 255. For example, 40 gives 255 − 102 = 153. The
        ' colour and width are read from the old pen while the new one is built, which is why the
        ' old pen is disposed only afterwards.
        TempSelectedObject.Border = New Pen(System.Drawing.Color.FromArgb(255 - ((TempValue / 100) * 255), TempSelectedObject.Border.Color.R, TempSelectedObject.Border.Color.G, TempSelectedObject.Border.Color.B), TempSelectedObject.Border.Width)
        TempOldBorder.Dispose()
        DrawCurrentLabel()
    End Sub

    Private Sub hscrollCornerRadius_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hscrollCornerRadius.Scroll
        ' The scroll value is used directly as the corner radius, and the label shows the same
        ' number.
        TempSelectedObject.Radius = e.NewValue
        lCornerRadius.Text = Format(e.NewValue)

        DrawCurrentLabel()
    End Sub

    Private Sub bFontSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFontSelect.Click
        Dim FontDialog As New FontDialog
        ' The dialog starts with the shape's current font, and script changes are turned off.
        FontDialog.AllowScriptChange = False
        FontDialog.Font = TempSelectedObject.Font
        If FontDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempSelectedObject.Font = FontDialog.Font
            lFontName.Text = FontDialog.Font.Name
            DrawCurrentLabel()
        End If
    End Sub

    Private Sub tPosX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tPosX.TextChanged
        ' The entry is a percentage of the label width. For example, 25 on a label 400 wide gives
        ' 100, converted to whole label units.
        Dim TempValue As Single = Val(tPosX.Text) / 100
        ' Only X changes; Y is copied from the current position. The Single result becomes an
        ' Integer Point coordinate.
        TempSelectedObject.Position = New Point(TempValue * TempCurrentLabel.OriginalWidth, TempSelectedObject.Position.Y)
        DrawCurrentLabel()
    End Sub

    Private Sub tPosY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tPosY.TextChanged
        Dim TempValue As Single = Val(tPosY.Text) / 100
        ' This is the same percentage rule as X, applied to the label height.
        TempSelectedObject.Position = New Point(TempSelectedObject.Position.X, TempValue * TempCurrentLabel.OriginalHeight)
        DrawCurrentLabel()
    End Sub

    Private Sub stripSelectNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stripSelectNext.Click
        TempAllowSelection = False
        If Not IsNothing(TempSelectedObject) Then
            Dim TempIndex As Integer
            Dim TempIndexObject As Integer
            ' This is a linear search by reference identity. If the shape is not found,
            ' TempIndexObject stays 0, so Next picks item 1.
            For TempIndex = 1 To TempCurrentLabel.Shapes.Count
                If TempCurrentLabel.Shapes.Item(TempIndex) Is TempSelectedObject Then
                    TempIndexObject = TempIndex
                End If
            Next
            ' Moves one index toward the end of Shapes, which is the same direction as Move
            ' Forward.
            If TempIndexObject < TempCurrentLabel.Shapes.Count Then
                TempSelectedObject = TempCurrentLabel.Shapes.Item(TempIndexObject + 1)
                ShowSelectedObjectProperties()
            Else
                MsgBox("Last object already selected.")
            End If
        Else
            MsgBox("No object selected.")
        End If

        ' Calls the mouse-move handler with no button pressed and zero values, so the picture
        ' refreshes for the new selection without a real mouse event.
        picLabel_MouseMove(picLabel, New Windows.Forms.MouseEventArgs(MouseButtons.None, Nothing, Nothing, Nothing, Nothing))
    End Sub

    Private Sub stripSelectPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stripSelectPrevious.Click
        TempAllowSelection = False
        If Not IsNothing(TempSelectedObject) Then
            Dim TempIndex As Integer
            Dim TempIndexObject As Integer
            For TempIndex = 1 To TempCurrentLabel.Shapes.Count
                If TempCurrentLabel.Shapes.Item(TempIndex) Is TempSelectedObject Then
                    TempIndexObject = TempIndex
                End If
            Next
            ' An index of 1, or 0 when the shape is not found, shows the message instead.
            If TempIndexObject > 1 Then
                TempSelectedObject = TempCurrentLabel.Shapes.Item(TempIndexObject - 1)
                ShowSelectedObjectProperties()
            Else
                MsgBox("First object already selected.")
            End If
        Else
            MsgBox("No object selected.")
        End If

        ' Refreshes the picture the same way as Select Next.
        picLabel_MouseMove(picLabel, New Windows.Forms.MouseEventArgs(MouseButtons.None, Nothing, Nothing, Nothing, Nothing))
    End Sub

    Private Sub tText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tText.TextChanged
        ' The shape's Value is updated, and the label redrawn, on every keystroke.
        TempSelectedObject.Value = tText.Text
        DrawCurrentLabel()
    End Sub


End Class
