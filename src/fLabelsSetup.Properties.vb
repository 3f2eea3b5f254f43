Partial Public Class fLabelsSetup
    Inherits System.Windows.Forms.Form

    Private Sub tWidth_TextChanged(sender As Object, e As EventArgs) Handles tWidth.TextChanged
        Dim WidthInPixels As Integer
        Dim WidthFraction As Single = Val(tWidth.Text) / 100
        '1/3/2012 to reset the max on the corner radius
        WidthInPixels = WidthFraction * TempCurrentLabel.OriginalWidth

        ' The width is held at three times the corner radius plus 2 or more. A radius of 10 keeps
        ' it at 32 pixels or wider.
        If WidthInPixels < (TempSelectedObject.Radius * 3) + 2 Then
            'OK this isn't going to work. So we will set the width to the minimum possible
            WidthInPixels = (TempSelectedObject.Radius * 3) + 2
        End If
        TempSelectedObject.Size = New Size(WidthInPixels, TempSelectedObject.Size.Height)

        ' The radius limit follows the smaller side. For example, 200 by 300 gives Int(200/3 - 2)
        ' = 64.
        If TempSelectedObject.Size.width < TempSelectedObject.Size.Height Then
            'the smallest figure dim is the width so the radius max can't be greater then that
            hscrollCornerRadius.Maximum = Int((TempSelectedObject.Size.Width / 3) - 2)
        Else
            'the smallest figure dim is the height so can't be greater then that
            hscrollCornerRadius.Maximum = Int((TempSelectedObject.Size.Height / 3) - 2)
        End If

        hscrollCornerRadius.Minimum = 0
        DrawCurrentLabel()
    End Sub

    Private Sub tHeight_TextChanged(sender As Object, e As EventArgs) Handles tHeight.TextChanged
        Dim HeightInPixels As Integer
        Dim HeightFraction As Single = Val(tHeight.Text) / 100
        '1/3/2012 to reset the max on the corner radius
        HeightInPixels = HeightFraction * TempCurrentLabel.OriginalHeight
        ' The same floor applies to the height: three times the radius plus 2.
        If HeightInPixels < (TempSelectedObject.Radius * 3) + 2 Then
            'Not going to work like this..frustrating
            HeightInPixels = (TempSelectedObject.Radius * 3) + 2
        End If
        TempSelectedObject.Size = New Size(TempSelectedObject.size.Width, HeightInPixels)

        If TempSelectedObject.Size.width < TempSelectedObject.Size.Height Then
            'the smallest figure dim is the width so the radius max can't be greater then that
            hscrollCornerRadius.Maximum = Int((TempSelectedObject.Size.Width / 3) - 2)
        Else
            'the smallest figure dim is the height so can't be greater then that
            hscrollCornerRadius.Maximum = Int((TempSelectedObject.Size.Height / 3) - 2)
        End If

        hscrollCornerRadius.Minimum = 0
        DrawCurrentLabel()
    End Sub

    Private Sub tAngle_TextChanged(sender As Object, e As EventArgs) Handles tAngle.TextChanged
        'Handles changing the angle of the selected object so it can be rotated just so
        Dim NewAngle As Single
        NewAngle = Val(tAngle.Text)
        ' A negative angle wraps into range, so -30 becomes 330.
        If NewAngle < 0 Then NewAngle = 360 - Math.Abs(NewAngle)
        ' Angles past a full turn wrap, so 370 becomes 10. Exactly 360 is kept as 360.
        If NewAngle > 360 Then NewAngle = NewAngle Mod 360
        ' Writing the cleaned value back raises TextChanged again. On that second pass the text is
        ' already in range and unchanged, so no further event follows.
        tAngle.Text = NewAngle.ToString
        TempSelectedObject.Angle = NewAngle
        DrawCurrentLabel()
    End Sub


    Private Sub mDeleteLabel_Click(sender As Object, e As EventArgs) Handles mDeleteLabel.Click
        'Removes selected label from work labels
        If IsNothing(TempCurrentLabel) Then Exit Sub
        If MsgBox("Delete selected label?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The preview is hidden and the selection is cleared before the template list is
            ' rebuilt. After that, nothing points at the deleted label.
            picLabel.Visible = False
            TempWorkLabels.Remove(TempCurrentLabel)
            TempCurrentLabel = Nothing
            flowLabelTemplates.Controls.Remove(TempCurrentFlowPicture)
            TempCurrentFlowPicture = Nothing
            TempAllowSelection = True
            SplitContainer2.Panel2.Enabled = False
            ShowLabelTemplates(TempWorkLabels)
        End If
    End Sub

    Private Sub comboAlignment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboAlignment.SelectedIndexChanged
        ' Any other text leaves the alignment as it was, but the label is still redrawn.
        Select Case comboAlignment.Text
            Case "Left"
                TempSelectedObject.Alignment = StringAlignment.Near
            Case "Center"
                TempSelectedObject.Alignment = StringAlignment.Center
            Case "Right"
                TempSelectedObject.Alignment = StringAlignment.Far
        End Select
        DrawCurrentLabel()
    End Sub

    Private Sub menuPicLabelAdd_DropDownOpened(sender As Object, e As EventArgs) Handles menuPicLabelAdd.DropDownOpened
        'Need to add a UPC TextBox only if there is a UPC
        'if there is no UPC in the Shapes, there is no point in being here
        mstripAddUPCText.Enabled = True
        mstripAddUPC.Enabled = True
        Dim ShapeOfLabel As Object
        For Each ShapeOfLabel In TempCurrentLabel.Shapes
            If ShapeOfLabel.Name = "UPC" Then
                ' Each item can be added once per label. An existing UPC shape blocks a second
                ' UPC, and its UPC text can only be added while it has none.
                mstripAddUPCText.Enabled = IsNothing(ShapeOfLabel.UPCTextObject)
                mstripAddUPC.Enabled = False
            End If
        Next

    End Sub

    Private Sub listShapes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listShapes.SelectedIndexChanged
        'set the current object to the text selected
        If Loading Then Exit Sub
        TempAllowSelection = False
        If listShapes.SelectedIndex > -1 Then
            ' List index 0 maps to Shapes item 1, so the list entries must stay in the same order
            ' as the Shapes collection.
            TempSelectedObject = TempCurrentLabel.Shapes.Item(listShapes.SelectedIndex + 1)
            TempCurrentLabel.DrawObjectCenter = TempSelectedObject
            ShowSelectedObjectProperties()

            ' These values are taken when the shape is picked, before any edit changes them.
            TempOldPosition = TempSelectedObject.Position
            TempOldAngle = TempSelectedObject.Angle
            TempOldWidth = TempSelectedObject.Size.Width
            TempOldHeight = TempSelectedObject.Size.height

            ' Types are matched by the ending of their full name. The leading dot keeps
            ' ".TextClass" from also matching InputTextClass or UPCTextClass.
            If TempSelectedObject.GetType.ToString.EndsWith(".InputTextClass") Then
                lFontName.Text = TempSelectedObject.Font.Name
            End If
            If TempSelectedObject.GetType.ToString.EndsWith(".TextClass") Then
                lFontName.Text = TempSelectedObject.Font.Name
            End If
            If TempSelectedObject.GetType.ToString.EndsWith(".UPCTextClass") Then
                lFontName.Text = TempSelectedObject.Font.Name
            End If
            DrawCurrentLabel()
        End If
    End Sub

End Class
