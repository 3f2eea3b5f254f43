Partial Public Class fLabelsSetup
    Inherits System.Windows.Forms.Form

    Private TempSelectedObject As Object

    Private Sub FillShapesList()
        listShapes.Visible = False
        General.FillListBoxWithList(TempCurrentLabel.GetShapeNames, listShapes, False)
        listShapes.Visible = True
    End Sub
    Private Sub ResetThumbBorders()
        For Each thumb As PictureBox In flowLabelTemplates.Controls
            thumb.BorderStyle = BorderStyle.FixedSingle
        Next
    End Sub

    Private Sub ShowBackTemplates()
        'add background templates
        Dim i As Integer = 0
        flowBackTemplates.Controls.Clear()
        Dim p As PictureBox
        For i = 0 To Prg.BackgroundTemplates.Count - 1
            p = New PictureBox
            p.Size = picBackTemplate.Size
            p.BorderStyle = picBackTemplate.BorderStyle
            ' The tag is the index into Prg.BackgroundTemplates.
            p.Tag = Format(i, "")
            Prg.BackgroundTemplates.Item(i).DrawBackground(p)
            flowBackTemplates.Controls.Add(p)
            AddHandler p.Click, AddressOf picBackTemplate_Click
        Next
    End Sub
    ''' <summary>
    ''' Work labels are clones, so Cancel leaves Prg.LabelTemplates untouched.
    ''' </summary>
    Private Sub CopyPrgLabelsToWorkLabels()
        flowLabelTemplates.Controls.Clear()
        TempWorkLabels.Clear()
        For Each templ As LabelClass In Prg.LabelTemplates
            TempWorkLabels.Add(templ.Clone())
        Next
    End Sub
    Private Sub ShowLabelTemplates(ByRef TempTemplates As List(Of LabelClass))
        'add label templates
        Dim pic As PictureBox = Nothing
        flowLabelTemplates.Controls.Clear() 'clear the possible previous list
        Dim temp As LabelClass
        Dim labelPicHeight As Integer
        Dim flowPic As PictureBox
        For Each temp In TempTemplates
            flowPic = New PictureBox
            ' The first thumbnail is remembered so it can be highlighted once all are built.
            If IsNothing(pic) Then pic = flowPic
            ' Thumbnail height follows the label's ratio at a fixed thumbnail width, e.g. width
            ' 120 and Ratio 0.5 give a 60 pixel high thumbnail.
            labelPicHeight = picLabelTemplate.Width * temp.Ratio 'keep ratio of largest side
            flowPic.Size = New System.Drawing.Size(picLabelTemplate.Size.Width, labelPicHeight)
            flowPic.BorderStyle = picLabelTemplate.BorderStyle
            ' The tag is the thumbnail's position, taken before it is added, so the first gets
            ' "0"; clicks use it to index TempWorkLabels, so both lists must stay in the same
            ' order.
            flowPic.Tag = Format(flowLabelTemplates.Controls.Count, "") 'tag is counter number
            flowPic.Image = New Bitmap(picLabelTemplate.Width, labelPicHeight)
            ' The thumbnail is drawn from the current label into the current picture, so both are
            ' pointed at this template before drawing; the editor resets them after the loop.
            TempCurrentLabel = temp
            TempCurrentFlowPicture = flowPic
            fMain.DrawLabelThumb(TempCurrentLabel, TempCurrentFlowPicture)
            flowLabelTemplates.Controls.Add(flowPic)
            AddHandler flowPic.Click, AddressOf picLabelTemplate_Click
        Next
        'show current template in editor
        If TempTemplates.Count > 0 Then
            'highlight the first template in the menu
            pic.BorderStyle = BorderStyle.Fixed3D
            ' The editor works on the cloned work label, so edits don't reach the project
            ' templates until OK.
            TempCurrentLabel = TempWorkLabels.Item(0)
            TempCurrentFlowPicture = pic
            ' The editor picture takes its height from the label's ratio, as a thumbnail click does.
            picLabel.Height = picLabel.Width * TempCurrentLabel.Ratio
            SplitContainer2.Panel2.Enabled = True
            picLabel.Visible = True
            flowBackTemplates.Enabled = True
            DrawCurrentLabel()
            FillShapesList()
        Else
            'empty form
            SplitContainer2.Panel2.Enabled = False
            picLabel.Visible = False
            flowBackTemplates.Enabled = False
            ' With no templates there is no current label, so anything reading TempCurrentLabel
            ' has to handle Nothing.
            TempCurrentLabel = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Redraws the thumbnail, then the current label into picLabel at the picture's size, which the
    ''' zoom sets, with the handles of the shape in DrawObjectCenter; picLabel comes last so the
    ''' handles FindClosestCommand reads are where the editor shows them. Without a current label
    ''' there is nothing to draw.
    ''' </summary>
    Private Sub DrawCurrentLabel()
        If IsNothing(TempCurrentLabel) Then Exit Sub
        TempCurrentLabel.Size = picLabel.Size
        If Not IsNothing(TempCurrentFlowPicture) Then fMain.DrawLabelThumb(TempCurrentLabel, TempCurrentFlowPicture)
        TempCurrentLabel.DrawLabel(picLabel)
    End Sub

    Private Sub HighlightSelectedObject()
        If Not IsNothing(TempSelectedObject) Then
            Dim TempIndex As Integer = -1
            Dim i As Integer = 0
            Dim tempcompare As Object
            ' Shapes are matched by reference, not by value; the last match wins.
            For Each tempcompare In TempCurrentLabel.Shapes
                If tempcompare Is TempSelectedObject Then
                    TempIndex = i
                End If
                i += 1
            Next
            ' If the selected object is not in the current label, the list selection is left
            ' unchanged.
            If TempIndex > -1 Then
                If listShapes.SelectedIndex <> TempIndex Then
                    ' Loading marks this index change as made by code, not by the user.
                    Loading = True
                    listShapes.SelectedIndex = TempIndex
                    ShowSelectedObjectProperties()
                    Loading = False
                End If

            End If
        End If
    End Sub
    Private Sub ShowSelectedObjectProperties()
        ' The panel is hidden while its groups change and shown again once they are filled.
        flowProperties.Visible = False
        If Not IsNothing(TempSelectedObject) Then
            If TempSelectedObject.Name = "Circle" Or TempSelectedObject.Name = "Rectangle" Then
                'if it has a border
                lBorderWidth.Text = TempSelectedObject.Border.Width.ToString
                ' Border.Width must lie inside the scroll bar's range, otherwise setting Value
                ' throws.
                hscrollBorderWidth.Value = TempSelectedObject.Border.Width
                ' The swatch is drawn fully opaque so its hue stays visible; the alpha is shown
                ' separately in tTransparency.
                picBorderColor.BackColor = Color.FromArgb(255, TempSelectedObject.Border.color.R, TempSelectedObject.Border.color.G, TempSelectedObject.Border.color.B)
                ' Alpha is shown as a transparency percentage, e.g. alpha 255 gives 0.00, alpha 0
                ' gives 100.00 and alpha 128 gives 49.80.
                tTransparency.Text = Format(100 - ((TempSelectedObject.Border.Color.A / 255) * 100), "0.00")
                groupBorder.Visible = True
            Else
                groupBorder.Visible = False
            End If

            If TempSelectedObject.Name = "Rectangle" Then
                'show radius property
                lCornerRadius.Text = Format(TempSelectedObject.Radius, "")
                If TempSelectedObject.Size.width < TempSelectedObject.Size.Height Then
                    ' The corner radius is capped from the shorter side, e.g. a 60 by 90 rectangle
                    ' gives Int(60 / 3 - 2) = 18.
                    hscrollCornerRadius.Maximum = Int(TempSelectedObject.Size.Width / 3 - 2)
                Else
                    hscrollCornerRadius.Maximum = Int(TempSelectedObject.Size.Height / 3 - 2)
                End If
                ' Maximum is set before Value; a Radius outside the scroll bar's range makes
                ' setting Value throw.
                hscrollCornerRadius.Value = TempSelectedObject.Radius
                groupCorners.Visible = True
            Else
                groupCorners.Visible = False
            End If
            If TempSelectedObject.Name = "Text" Or TempSelectedObject.Name = "Input Text" Or TempSelectedObject.Name = "UPC Text" Then
                tText.Text = TempSelectedObject.Value
                Select Case TempSelectedObject.Alignment
                    Case StringAlignment.Near
                        comboAlignment.Text = "Left"
                    Case StringAlignment.Center
                        comboAlignment.Text = "Center"
                    Case StringAlignment.Far
                        comboAlignment.Text = "Right"
                End Select
                groupFont.Visible = True
            Else
                groupFont.Visible = False
            End If
            groupPlacement.Visible = True
            ' Placement is shown as a percentage of the label at every zoom, e.g. X 50 on a label
            ' 400 wide shows 12.50.
            tPosX.Text = Format(TempSelectedObject.Position.X / TempCurrentLabel.OriginalWidth * 100, "##0.00")
            tPosY.Text = Format(TempSelectedObject.Position.Y / TempCurrentLabel.OriginalHeight * 100, "##0.00")
            tWidth.Text = Format(TempSelectedObject.size.Width / TempCurrentLabel.OriginalWidth * 100, "##0.00")
            tHeight.Text = Format(TempSelectedObject.size.height / TempCurrentLabel.OriginalHeight * 100, "##0.00")
            tAngle.Text = Format(TempSelectedObject.Angle, "##0.00")
            flowProperties.Visible = True
        Else
            flowProperties.Visible = False
        End If
    End Sub
    Private Sub fLabelsSetup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        General.SaveFormPosition(Me, False)
    End Sub
    Private Sub fLabelsSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TempSelectedObject = Nothing
        TempAllowSelection = True
        picLabel.Image = New Bitmap(picLabel.Width, picLabel.Height) 'available drawing area in form
        CopyPrgLabelsToWorkLabels()
        ShowBackTemplates()
        ShowLabelTemplates(Prg.LabelTemplates)
        ShowSelectedObjectProperties()
        Loading = False
        General.LoadFormPosition(Me, False, False)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'copy the temp work labels back to the project template labels
        Prg.LabelTemplates.Clear()
        For Each temp As LabelClass In TempWorkLabels
            ' Pages and prints draw the selection handles of a label that still has a selected
            ' shape, so the selection stays in the editor.
            temp.DrawObjectCenter = Nothing
            Prg.LabelTemplates.Add(temp)
        Next
        ' The flag tells the rest of the program the templates need saving.
        Prg.LabelTemplatesModified = True
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub picLabelTemplate_Click(sender As Object, e As EventArgs) Handles picLabelTemplate.Click
        Loading = True
        TempCurrentFlowPicture = CType(sender, PictureBox)
        ' The tag is the position string set when the thumbnails were built.
        TempCurrentLabel = TempWorkLabels(sender.tag)
        ' The editor picture keeps its width and takes its height from the label's ratio.
        picLabel.Height = picLabel.Width * TempCurrentLabel.Ratio 'keep ratio of largest side
        TempAllowSelection = True
        flowProperties.Visible = False
        DrawCurrentLabel()
        FillShapesList()
        ' All thumbnails are reset first so only the clicked one stays raised.
        ResetThumbBorders()
        sender.BorderStyle = BorderStyle.Fixed3D
        Loading = False
    End Sub
End Class
