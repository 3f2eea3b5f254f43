''' <summary>
''' A dialog for editing the program's background templates (gradient colours, transparencies, angle
''' and picture file) on a working copy that is written back only on OK. On load, each template in
''' Prg.BackgroundTemplates is copied into TempWorkBacks and drawn as a clickable thumbnail in
''' flowBackTemplates, whose Tag holds the template's index in that list. TempCurrentBack and
''' TempCurrentFlowPicture track the selected template and its thumbnail. Each editing handler
''' changes TempCurrentBack and then redraws the large preview and that thumbnail through
''' DrawBackColor. OK replaces the global list with copies and sets the modified flag, while Cancel
''' only closes, leaving the global list as it was.
''' </summary>
Public Class fBackSetup

    ''' <summary>
    ''' Height-to-width ratio applied to picBackground on load, so a width of 200 gives a height of
    ''' 150.
    ''' </summary>
    Public LabelRatio As Single = 0.75
    Public TempWorkBacks As New List(Of BackgroundClass) 'List that mirrors ModGeneral.Prg.BackgroundTemplates. Used for working on backgrounds, and to revert to the main backs when canceling.
    Public TempCurrentBack As New BackgroundClass
    ''' <summary>
    ''' The selected template's thumbnail, which DrawBackColor redraws so that the thumbnail follows
    ''' every edit.
    ''' </summary>
    Public TempCurrentFlowPicture As New PictureBox

    ''' <summary>
    ''' Clears the border of every thumbnail so that the caller can then give only the selected one
    ''' the Fixed3D border.
    ''' </summary>
    Private Sub ResetThumbBorders()
        Dim TempPic As PictureBox
        For Each TempPic In flowBackTemplates.Controls
            TempPic.BorderStyle = BorderStyle.None
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Each working template is copied into a new object instead of being added itself, so the
        ' global list holds instances separate from the ones this form keeps editing.
        ModGeneral.Prg.BackgroundTemplates.Clear()
        For Each TempBack In TempWorkBacks
            Dim newBack As BackgroundClass = New BackgroundClass()

            TempBack.CopyTo(newBack)
            ModGeneral.Prg.BackgroundTemplates.Add(newBack)
        Next

        ModGeneral.Prg.BackgroundTemplatesModified = True

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' Setting the combo text raises comboAngle_TextChanged, which clamps and stores the angle
        ' and sets the scroll bar value again.
        comboAngle.Text = e.NewValue
    End Sub

    Private Sub bColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bColor1.Click
        ' The dialog opens on the current colour, and when it is cancelled nothing changes.
        ColorDialog1.Color = TempCurrentBack.Gradient.StartColor

        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempCurrentBack.Gradient.StartColor = ColorDialog1.Color
            ShowButtonsColors()
            DrawBackColor()
        End If
    End Sub

    Private Sub bColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bColor2.Click
        ColorDialog1.Color = TempCurrentBack.Gradient.EndColor

        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempCurrentBack.Gradient.EndColor = ColorDialog1.Color
            ShowButtonsColors()
            DrawBackColor()
        End If
    End Sub

    Private Sub DrawBackColor()
        ' With no template selected nothing is drawn, which lets Load run this safely when the
        ' list is empty.
        If Not IsNothing(TempCurrentBack) Then

            picBackground.Visible = True
            TempCurrentBack.DrawBackground(picBackground)
            TempCurrentBack.DrawBackground(TempCurrentFlowPicture)
            groupBackSetup.Enabled = True
        End If
    End Sub

    Private Sub ShowButtonsColors()
        If Not IsNothing(TempCurrentBack) Then
            Dim TempOldImage1 As Image = bColor1.Image
            Dim TempOldImage2 As Image = bColor2.Image
            ' Each new swatch takes the size of the image it replaces, so both buttons need an
            ' image before this runs. The old images are disposed only after the new ones are
            ' assigned.
            bColor1.Image = General.FillRectangle(TempCurrentBack.Gradient.StartColor, New Rectangle(0, 0, bColor1.Image.Width, bColor1.Image.Height))
            bColor2.Image = General.FillRectangle(TempCurrentBack.Gradient.EndColor, New Rectangle(0, 0, bColor2.Image.Width, bColor2.Image.Height))
            TempOldImage1.Dispose()
            TempOldImage2.Dispose()

            ' This already redraws, so callers that call DrawBackColor afterwards draw twice.
            DrawBackColor()
        End If
    End Sub

    Private Sub fBackSetup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    End Sub

    Private Sub fBackSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        General.SaveFormPosition(Me, False)
    End Sub

    Private Sub fBackSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TempWorkBacks.Clear()
        ' ShowBackTemplates sets this to the first template when there is one. Otherwise it stays
        ' Nothing, and the two drawing calls below do nothing.
        TempCurrentBack = Nothing

        For Each TempBack In Prg.BackgroundTemplates
            Dim newBack As BackgroundClass = New BackgroundClass()

            TempBack.CopyTo(newBack)
            TempWorkBacks.Add(newBack)
        Next
        ShowBackTemplates()

        picBackground.Height = picBackground.Width * LabelRatio

        DrawBackColor()
        ShowButtonsColors()

        General.LoadFormPosition(Me, False, False)
    End Sub

    Private Sub ShowBackTemplates()
        Dim i As Integer = 0
        Dim newPicture As PictureBox
        ' Rebuilds every thumbnail from TempWorkBacks, so each Tag equals the item's current index
        ' in the list.
        flowBackTemplates.Controls.Clear()
        For i = 0 To TempWorkBacks.Count - 1
            newPicture = New PictureBox()
            ' Inside the loop these end up on the last item, and the block after the loop replaces
            ' them.
            TempCurrentFlowPicture = newPicture
            TempCurrentBack = TempWorkBacks.Item(i)

            newPicture.Size = picBackTemplate.Size
            newPicture.Tag = Format(i)
            TempWorkBacks.Item(i).DrawBackground(newPicture)
            flowBackTemplates.Controls.Add(newPicture)
            AddHandler newPicture.Click, AddressOf picBackTemplate_Click
        Next

        If TempWorkBacks.Count > 0 Then
            picBackground.Visible = True
            TempCurrentBack = TempWorkBacks.Item(0)
            ' The first thumbnail is selected by default and marked with the raised border.
            TempCurrentFlowPicture = flowBackTemplates.Controls(0)
            TempCurrentFlowPicture.BorderStyle = BorderStyle.Fixed3D
            groupBackSetup.Enabled = True
            ' The colour buttons and the boxes show the selected template, as a thumbnail click does.
            ShowButtonsColors()
            UpdateText()
        Else
            picBackground.Visible = False
            groupBackSetup.Enabled = False
        End If
    End Sub

    Private Sub comboAngle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboAngle.TextChanged
        ' Val reads the leading number, so "45x" gives 45 and an empty box gives 0. The result is
        ' then clamped to 0..360 before it reaches the scroll bar and the gradient.
        Dim Angle As Integer = Val(comboAngle.Text)
        If Angle < 0 Then Angle = 0
        If Angle > 360 Then Angle = 360

        HScrollBar1.Value = Angle
        TempCurrentBack.Gradient.Angle = Angle
        DrawBackColor()
    End Sub

    Private Sub tAlpha1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tAlpha1.TextChanged
        Dim Alpha As Single = Val(tAlpha1.Text)
        If Alpha < 0 Then Alpha = 0
        If Alpha > 100 Then Alpha = 100
        ' The text is rewritten only when it differs from the clamped value and is not that value
        ' followed by a dot, so "50." can be typed on the way to "50.5". For example, "150"
        ' becomes "100", "-5" and "abc" become "0". The rewrite raises this handler again, which
        ' then finds matching text.
        If tAlpha1.Text <> Format(Alpha) And tAlpha1.Text <> Format(Alpha) & "." Then
            tAlpha1.Text = Format(Alpha)
        End If

        TempCurrentBack.Gradient.Transparency1 = Alpha

        DrawBackColor()
    End Sub


    Private Sub tAlpha2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tAlpha2.TextChanged
        ' Same clamping and rewriting as tAlpha1, but for the end transparency.
        Dim Alpha As Single = Val(tAlpha2.Text)
        If Alpha < 0 Then Alpha = 0
        If Alpha > 100 Then Alpha = 100
        If tAlpha2.Text <> Format(Alpha) And tAlpha2.Text <> Format(Alpha) & "." Then
            tAlpha2.Text = Format(Alpha)
        End If

        TempCurrentBack.Gradient.Transparency2 = Alpha

        DrawBackColor()
    End Sub

    Private Sub bLoadPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLoadPicture.Click
        ' The dialog starts in the Templates folder under the application's startup path. Only the
        ' chosen path is stored, and drawing is left to DrawBackColor.
        OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Templates\"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            TempCurrentBack.PictureFile = OpenFileDialog1.FileName
            DrawBackColor()
        End If
    End Sub

    Private Sub mAddBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAddBack.Click
        groupBackSetup.Enabled = True

        ' A new template starts as a light-to-dark green gradient and becomes the selection at
        ' once.
        Dim newBack As BackgroundClass = New BackgroundClass()
        newBack.Gradient.StartColor = Color.LightGreen
        newBack.Gradient.EndColor = Color.DarkGreen
        TempCurrentBack = newBack

        TempWorkBacks.Add(newBack)

        Dim newPicture As PictureBox = New PictureBox()
        TempCurrentFlowPicture = newPicture

        ResetThumbBorders()

        TempCurrentFlowPicture.BorderStyle = BorderStyle.Fixed3D
        newPicture.Size = picBackTemplate.Size
        ' The template was just appended, so its index is Count - 1.
        newPicture.Tag = Format(TempWorkBacks.Count - 1)
        newBack.DrawBackground(newPicture)
        flowBackTemplates.Controls.Add(newPicture)
        AddHandler newPicture.Click, AddressOf picBackTemplate_Click

        ShowButtonsColors()
        DrawBackColor()
        UpdateText()
    End Sub

    Private Sub picBackTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBackTemplate.Click
        ' The Tag string is parsed back into the list index; this relies on ShowBackTemplates or
        ' mAddBack having set the Tags to match the list order.
        Dim Index As Integer = Val(sender.Tag)
        TempCurrentFlowPicture = sender
        TempCurrentBack = TempWorkBacks.Item(Index)

        TempCurrentBack.DrawBackground(picBackground)

        ShowButtonsColors()
        UpdateText()

        ResetThumbBorders()

        sender.BorderStyle = BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' Setting these texts raises the TextChanged handlers, which write the same values back to
    ''' TempCurrentBack and redraw.
    ''' </summary>
    Private Sub UpdateText()
        tAlpha1.Text = Format(TempCurrentBack.Gradient.Transparency1)
        tAlpha2.Text = Format(TempCurrentBack.Gradient.Transparency2)
        comboAngle.Text = Format(TempCurrentBack.Gradient.Angle)
        HScrollBar1.Value = TempCurrentBack.Gradient.Angle
    End Sub

    Private Sub bClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClear.Click
        ' Clears the selected template's stored picture path and redraws it.
        TempCurrentBack.PictureFile = ""
        DrawBackColor()
    End Sub

    Private Sub mDeleteBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDeleteBack.Click
        If Not IsNothing(TempCurrentBack) Then
            If MsgBox("Delete the selected texture?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' After removal, ShowBackTemplates rebuilds the thumbnails so the Tags match the
                ' shorter list. It selects the first remaining template, or disables the editing
                ' group when none remain.
                TempWorkBacks.Remove(TempCurrentBack)
                TempCurrentBack = Nothing
                flowBackTemplates.Controls.Remove(TempCurrentFlowPicture)
                TempCurrentFlowPicture = Nothing
                picBackground.Visible = False
                If flowBackTemplates.Controls.Count = 0 Then
                    groupBackSetup.Enabled = False
                End If

                ShowBackTemplates()
            End If
        Else
            MsgBox("Please select a texture template to delete.")
        End If

    End Sub
End Class
