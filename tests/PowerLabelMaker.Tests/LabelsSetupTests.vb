''' <summary>
''' Label Templates Setup (fLabelsSetup, fAddLabel) and Texture Templates Setup (fBackSetup),
''' driven through their own handlers, and the rules the editing rests on.
''' </summary>
Public Class LabelsSetupTests

    ''' <summary>
    ''' The main window, one label template holding TempShapes and one texture template, and a
    ''' shown editor on them. The editor works on a clone, so the shapes are read from
    ''' TempCurrentLabel.
    ''' </summary>
    Private Function OpenSetup(ParamArray TempShapes() As Object) As fLabelsSetup
        ' Both templates are added before the editor is created and shown, so it starts with them
        ' in its lists.
        StartMain()
        Dim TempLabel As New LabelClass
        For Each TempShape In TempShapes
            TempLabel.Shapes.Add(TempShape)
        Next
        Prg.LabelTemplates.Add(TempLabel)
        Prg.BackgroundTemplates.Add(New BackgroundClass)
        Dim TempSetup As New fLabelsSetup
        TempSetup.Show()
        Return TempSetup
    End Function

    ''' <summary>
    ''' TempSelectedObject is private to the editor and is read through GetPrivate; it is the shape
    ''' that the handles, menus and property boxes act on.
    ''' </summary>
    Private Function Selected(ByVal TempSetup As fLabelsSetup) As Object
        Return GetPrivate(TempSetup, "TempSelectedObject")
    End Function

    ''' <summary>
    ''' Calls the picLabel mouse handler named by TempEvent directly, with a one-click event at the
    ''' given editor pixel. At zoom 1 these pixels are also label units, since the 400 by 220 label
    ''' fills picLabel.
    ''' </summary>
    Private Sub Mouse(ByVal TempSetup As fLabelsSetup, ByVal TempEvent As String, ByVal TempButton As MouseButtons, ByVal TempX As Integer, ByVal TempY As Integer)
        CallPrivate(TempSetup, "picLabel_" & TempEvent, TempSetup.picLabel, New MouseEventArgs(TempButton, 1, TempX, TempY, 0))
    End Sub

    <Fact>
    Public Sub LabelsAreAddedPickedDeletedKeptByOkAndDroppedByCancel()
        ' With no shapes the editor holds one empty template, which it shows 220 pixels high at
        ' zoom 1.
        Dim TempSetup As fLabelsSetup = OpenSetup()
        Answer(Sub() TempSetup.mAddLabel.PerformClick(), Sub(TempForm)
                                                             Dim TempAdd As fAddLabel = TempForm
                                                             TempAdd.numWidth.Value = 4
                                                             TempAdd.numHeight.Value = 1
                                                             TempAdd.OK_Button.PerformClick()
                                                         End Sub)
        ' The dialog's 4 by 1 size becomes a height-to-width ratio of 1 / 4 = 0.25, and the new
        ' label becomes current. On the 400-pixel-wide editor it is 400 × 0.25 = 100 pixels high.
        Assert.Equal(0.25F, TempSetup.TempCurrentLabel.Ratio)
        Assert.Equal(100, TempSetup.picLabel.Height)

        Dim TempPageLabel As New LabelClass
        TempPageLabel.Shapes.Add(New CircleClass)
        ' mAddCurrentLabel copies the main window's current page label, so it is offered only once
        ' fMain has one. The copy becomes current, and its single circle fills the shape list.
        Global.Power_Label_Maker.My.MyProject.Forms.fMain.TempCurrentLabel = TempPageLabel
        Assert.True(TempSetup.mAddCurrentLabel.Available)
        TempSetup.mAddCurrentLabel.PerformClick()
        ' Three thumbnails: the opened template, the 4 by 1 label and the page copy.
        Assert.Equal(3, TempSetup.flowLabelTemplates.Controls.Count)
        Assert.Equal({"Circle"}, TempSetup.listShapes.Items.Cast(Of String))

        ' Clicking the first thumbnail makes that work label current, and the editor goes back to
        ' a height of 220.
        CallPrivate(TempSetup, "picLabelTemplate_Click", TempSetup.flowLabelTemplates.Controls(0), EventArgs.Empty)
        Assert.Same(TempSetup.TempWorkLabels(0), TempSetup.TempCurrentLabel)
        Assert.Equal(220, TempSetup.picLabel.Height)
        Assert.Equal("Delete selected label?", AnswerMessage(Sub() TempSetup.mDeleteLabel.PerformClick(), DialogResult.Yes))
        ' Deleting the current label removes it from TempWorkLabels and makes another one current,
        ' here the 4 by 1 label, hence the height of 100.
        Assert.Equal(2, TempSetup.TempWorkLabels.Count)
        Assert.Equal(100, TempSetup.picLabel.Height)
        TempSetup.OK_Button.PerformClick()
        ' OK writes the work labels back to Prg.LabelTemplates in their order. The first template
        ' is now the 4 by 1 label, and the deleted one is gone.
        Assert.Equal({0.25F, TempPageLabel.Ratio}, Prg.LabelTemplates.Select(Function(TempLabel) TempLabel.Ratio))

        ' A second editor opens on the stored templates. Cancel drops the circle added to its copy
        ' of the first label, so the stored label stays empty.
        TempSetup = New fLabelsSetup
        TempSetup.Show()
        TempSetup.mAddShapeCircle.PerformClick()
        TempSetup.Cancel_Button.PerformClick()
        Assert.Equal(0, Prg.LabelTemplates(0).Shapes.Count)
    End Sub

    <Fact>
    Public Sub ShapesAreAddedAndUPCTextNeedsAUPC()
        Dim TempSetup As fLabelsSetup = OpenSetup()
        TempSetup.mAddShapeCircle.PerformClick()
        TempSetup.mAddShapeRectangle.PerformClick()
        TempSetup.mstripAddText.PerformClick()
        TempSetup.mstripAddInputText.PerformClick()
        ' UPC Text is refused while the label has no UPC; the message is answered and nothing is
        ' added.
        Assert.Equal("Please add a UPC code first.", AnswerMessage(Sub() TempSetup.mstripAddUPCText.PerformClick(), DialogResult.OK))
        TempSetup.mstripAddUPC.PerformClick()
        TempSetup.mstripAddUPCText.PerformClick()
        Dim TempLabel As LabelClass = TempSetup.TempCurrentLabel
        ' The list shows one name per shape in order, while the label's Shapes are counted from 1,
        ' so list entry 3 is Shapes(4).
        Assert.Equal({"Circle", "Rectangle", "Text", "Input Text", "UPC", "UPC Text"}, TempSetup.listShapes.Items.Cast(Of String))
        ' Adding an Input Text also registers the same object in InputTexts. The UPC Text is
        ' linked to the UPC before it through UPCTextObject.
        Assert.Same(TempLabel.Shapes(4), TempLabel.InputTexts.Single)
        Assert.Same(TempLabel.Shapes(6), TempLabel.Shapes(5).UPCTextObject)
        ' New shapes start in the middle of the 400 by 220 label, at (200, 110).
        Assert.Equal(New Point(200, 110), TempLabel.Shapes(1).Position)
        ' The Add menu offers no second UPC and no second UPC text.
        CallPrivate(TempSetup, "menuPicLabelAdd_DropDownOpened", Nothing, EventArgs.Empty)
        ' Once one UPC and one UPC text exist, opening the Add menu disables both entries.
        Assert.False(TempSetup.mstripAddUPC.Enabled)
        Assert.False(TempSetup.mstripAddUPCText.Enabled)
        TempSetup.Close()
    End Sub

    <Fact>
    Public Sub ShapesAreSelectedAndDraggedByTheirHandles()
        Dim TempCircle As New CircleClass
        Dim TempRect As New RectangleClass
        TempCircle.Position = New Point(100, 110)
        TempRect.Position = New Point(300, 110)
        Dim TempSetup As fLabelsSetup = OpenSetup(TempCircle, TempRect)
        Dim TempLabel As LabelClass = TempSetup.TempCurrentLabel
        ' The editor holds clones, so TempRect is pointed at the clone's rectangle for the
        ' assertions to see the edits.
        TempRect = TempLabel.Shapes(2)
        ' Hovering picks the nearest shape and the list follows.
        Mouse(TempSetup, "MouseMove", MouseButtons.None, 290, 100)
        ' (290, 100) is about 14 pixels from the rectangle at (300, 110) and about 190 from the
        ' circle. So the rectangle is picked, and list entry 1, which is Shapes(2), is selected.
        Assert.Same(TempRect, Selected(TempSetup))
        Assert.Equal(1, TempSetup.listShapes.SelectedIndex)
        ' Handles in editor pixels: Rotate 15 left and 15 down, Width 20 right, Height 20 up,
        ' WidthHeight 14 right and 16 up; rotate and resize follow the horizontal drag.
        Mouse(TempSetup, "MouseDown", MouseButtons.Left, 285, 125)
        ' MouseDown on the rotate handle at (285, 125), then a drag of 30 pixels to the right,
        ' sets Angle to 30.
        Mouse(TempSetup, "MouseMove", MouseButtons.Left, 315, 125)
        Assert.Equal(30, TempRect.Angle)
        ' Each of the next two grabs is followed by a 10-pixel horizontal drag; together they
        ' leave the rectangle 110 by 70.
        Mouse(TempSetup, "MouseDown", MouseButtons.Left, 320, 110)
        Mouse(TempSetup, "MouseMove", MouseButtons.Left, 330, 110)
        Mouse(TempSetup, "MouseDown", MouseButtons.Left, 300, 90)
        Mouse(TempSetup, "MouseMove", MouseButtons.Left, 310, 90)
        Assert.Equal(New Size(110, 70), TempRect.Size)
        ' The WidthHeight handle sets both sides from one 10-pixel drag, here to 80 by 80.
        Mouse(TempSetup, "MouseDown", MouseButtons.Left, 314, 94)
        Mouse(TempSetup, "MouseMove", MouseButtons.Left, 324, 94)
        Assert.Equal(New Size(80, 80), TempRect.Size)
        ' Grabbing the shape at its own position and moving by (-20, +10) moves it by the same
        ' amount, to (280, 120).
        Mouse(TempSetup, "MouseDown", MouseButtons.Left, 300, 110)
        Mouse(TempSetup, "MouseMove", MouseButtons.Left, 280, 120)
        Assert.Equal(New Point(280, 120), TempRect.Position)

        ' Right-click Select locks the shape under the mouse until Deselect.
        Mouse(TempSetup, "MouseMove", MouseButtons.None, 100, 110)
        TempSetup.mstripSelect.PerformClick()
        Mouse(TempSetup, "MouseMove", MouseButtons.None, 280, 120)
        Assert.Same(TempLabel.Shapes(1), Selected(TempSetup))
        TempSetup.mstripDeselect.PerformClick()
        ' After Deselect, hovering picks the nearest shape again.
        Mouse(TempSetup, "MouseMove", MouseButtons.None, 280, 120)
        Assert.Same(TempRect, Selected(TempSetup))

        ' With the circle selected in the list, Next moves to the rectangle. A second Next meets
        ' the end of the list and only shows a message, and Previous goes back to the circle.
        TempSetup.listShapes.SelectedIndex = 0
        TempSetup.stripSelectNext.PerformClick()
        Assert.Same(TempRect, Selected(TempSetup))
        Assert.Equal("Last object already selected.", AnswerMessage(Sub() TempSetup.stripSelectNext.PerformClick(), DialogResult.OK))
        TempSetup.stripSelectPrevious.PerformClick()
        Assert.Same(TempLabel.Shapes(1), Selected(TempSetup))
        TempSetup.Close()
    End Sub

    ''' <summary>
    ''' At editor zoom 2 the placement fields still give a percentage of the label.
    ''' </summary>
    <Fact>
    Public Sub PropertiesAreEditedWithinTheirLimitsAndCancelDropsThem()
        Dim TempText As New TextClass
        TempText.Value = "Text"
        Dim TempSetup As fLabelsSetup = OpenSetup(TempText, New RectangleClass, New CircleClass)
        ' Zoom 2 doubles the editor to 800 by 440 pixels, while the shapes keep label units.
        TempSetup.comboZoom.Text = "2"
        TempText = TempSetup.TempCurrentLabel.Shapes(1)
        Dim TempRect As RectangleClass = TempSetup.TempCurrentLabel.Shapes(2)
        Dim TempCircle As CircleClass = TempSetup.TempCurrentLabel.Shapes(3)
        ' List entry 0 is the text shape, and selecting it fills the property boxes from it.
        TempSetup.listShapes.SelectedIndex = 0
        Assert.Equal("Text", TempSetup.tText.Text)
        TempSetup.tText.Text = "Hello"
        TempSetup.comboAlignment.SelectedIndex = 2
        ' The font dialog is answered with OK, and the label then shows the text shape's font
        ' name.
        Answer(Sub() TempSetup.bFontSelect.PerformClick(), Sub(TempForm) TempForm.DialogResult = DialogResult.OK)
        Assert.Equal(TempText.Font.Name, TempSetup.lFontName.Text)
        ' The position boxes are percentages of the label: 25 % of 400 is 100 and 50 % of 220 is
        ' 110. This gives (100, 110) even at zoom 2.
        TempSetup.tPosX.Text = "25"
        TempSetup.tPosY.Text = "50"
        Assert.Equal("Hello", TempText.Value)
        Assert.Equal(StringAlignment.Far, TempText.Alignment)
        Assert.Equal(New Point(100, 110), TempText.Position)
        ' Selecting another entry and coming back refills the boxes from the shape, and positions
        ' come back with two decimals.
        TempSetup.listShapes.SelectedIndex = 1
        TempSetup.listShapes.SelectedIndex = 0
        Assert.Equal({"25.00", "50.00"}, {TempSetup.tPosX.Text, TempSetup.tPosY.Text})
        ' Angles wrap into 0 to 360.
        TempSetup.tAngle.Text = "-30"
        Assert.Equal(330, TempText.Angle)
        ' So 370 gives 370 - 360 = 10.
        TempSetup.tAngle.Text = "370"
        Assert.Equal(10, TempText.Angle)

        TempSetup.listShapes.SelectedIndex = 1
        ' The size boxes are percentages as well: 50 % of 400 by 220 is 200 by 110.
        TempSetup.tWidth.Text = "50"
        TempSetup.tHeight.Text = "50"
        Assert.Equal(New Size(200, 110), TempRect.Size)
        ' The corner-radius scroll event is raised at position 10, which becomes the rectangle's
        ' Radius.
        CallPrivate(TempSetup, "hscrollCornerRadius_Scroll", TempSetup.hscrollCornerRadius, New ScrollEventArgs(ScrollEventType.ThumbPosition, 10))
        Assert.Equal(10, TempRect.Radius)
        ' No side gets shorter than three radii and 2.
        TempSetup.tWidth.Text = "1"
        ' With Radius 10 the floor is 3 × 10 + 2 = 32, so the 1 % request (4 units) is raised to
        ' 32.
        Assert.Equal(32, TempRect.Size.Width)

        TempSetup.listShapes.SelectedIndex = 2
        ' List entry 2 is the circle. Its border width comes from scroll position 5, and its
        ' colour comes from ColorDialog1 once the dialog returns OK.
        CallPrivate(TempSetup, "hscrollBorderWidth_Scroll", TempSetup.hscrollBorderWidth, New ScrollEventArgs(ScrollEventType.ThumbPosition, 5))
        TempSetup.ColorDialog1.Color = Color.Red
        Answer(Sub() TempSetup.bBorderColor.PerformClick(), Sub(TempForm) TempForm.DialogResult = DialogResult.OK)
        Assert.Equal(5, TempCircle.Border.Width)
        Assert.Equal(Color.Red.ToArgb, TempCircle.Border.Color.ToArgb)
        ' Transparency is clamped to 0 to 100, and "12." may be typed on the way to "12.5".
        TempSetup.tTransparency.Text = "12."
        Assert.Equal("12.", TempSetup.tTransparency.Text)
        ' 150 is stored as 100, which leaves the border colour with alpha 0; the width set before
        ' is not touched.
        TempSetup.tTransparency.Text = "150"
        Assert.Equal("100", TempSetup.tTransparency.Text)
        Assert.Equal(0, TempCircle.Border.Color.A)
        Assert.Equal(5, TempCircle.Border.Width)

        ' Cancel discards the clone's edits, so the stored circle keeps a 1-pixel black border.
        TempSetup.Cancel_Button.PerformClick()
        Dim TempKept As CircleClass = Prg.LabelTemplates(0).Shapes(3)
        Assert.Equal(1, TempKept.Border.Width)
        Assert.Equal(Color.Black.ToArgb, TempKept.Border.Color.ToArgb)
    End Sub

    <Fact>
    Public Sub CutCopyPasteAndDeleteKeepInputTextsInStep()
        Dim TempSetup As fLabelsSetup = OpenSetup()
        Dim TempLabel As LabelClass = TempSetup.TempCurrentLabel
        TempSetup.mstripAddInputText.PerformClick()
        TempSetup.listShapes.SelectedIndex = 0
        ' Cutting an input text removes it from Shapes and InputTexts together.
        TempSetup.mstripCut.PerformClick()
        Assert.Equal(0, TempLabel.Shapes.Count)
        Assert.Equal(0, TempLabel.InputTexts.Count)
        ' Two pastes of the cut shape and one of the copied first shape give three input texts.
        ' Paste Here after a right-click at (50, 60) adds a fourth at that point.
        TempSetup.mstripPaste.PerformClick()
        TempSetup.mstripPaste.PerformClick()
        TempSetup.listShapes.SelectedIndex = 0
        TempSetup.mstripCopy.PerformClick()
        TempSetup.mstripPaste.PerformClick()
        Mouse(TempSetup, "MouseDown", MouseButtons.Right, 50, 60)
        TempSetup.mstripPasteHere.PerformClick()
        Assert.Equal(New Point(50, 60), TempLabel.Shapes(4).Position)
        ' Shapes and InputTexts hold the same objects in the same order after every paste, and
        ' after the delete, which leaves 3.
        Assert.Equal(TempLabel.Shapes.Cast(Of Object), TempLabel.InputTexts.Cast(Of Object))
        TempSetup.listShapes.SelectedIndex = 0
        TempSetup.mstripDelete.PerformClick()
        Assert.Equal(TempLabel.Shapes.Cast(Of Object), TempLabel.InputTexts.Cast(Of Object))
        Assert.Equal(3, TempLabel.InputTexts.Count)

        ' A UPC goes only after its UPC text.
        TempSetup.mstripAddUPC.PerformClick()
        TempSetup.mstripAddUPCText.PerformClick()
        ' With three input texts before them, list entry 3 is the UPC and entry 4 is its UPC text.
        TempSetup.listShapes.SelectedIndex = 3
        Assert.Equal("Please remove UPC Text first.", AnswerMessage(Sub() TempSetup.mstripDelete.PerformClick(), DialogResult.OK))
        TempSetup.listShapes.SelectedIndex = 4
        ' Deleting the UPC text first lets the UPC be deleted too, leaving only the input texts.
        TempSetup.mstripDelete.PerformClick()
        TempSetup.listShapes.SelectedIndex = 3
        TempSetup.mstripDelete.PerformClick()
        Assert.Equal({"Input Text", "Input Text", "Input Text"}, TempLabel.GetShapeNames)
        ' A cut UPC text frees its UPC too.
        TempSetup.mstripAddUPC.PerformClick()
        TempSetup.mstripAddUPCText.PerformClick()
        TempSetup.listShapes.SelectedIndex = 4
        ' Cutting the UPC text removes it from the label, as deleting it does.
        TempSetup.mstripCut.PerformClick()
        TempSetup.listShapes.SelectedIndex = 3
        Assert.Equal("", AnswerMessage(Sub() TempSetup.mstripDelete.PerformClick(), DialogResult.OK))
        ' The UPC is deleted too, which brings the label back to 3 shapes.
        Assert.Equal(3, TempLabel.Shapes.Count)

        TempSetup.comboZoom.Text = "2"
        ' Zoom 2 scales picLabel from 400 by 220 to 800 by 440.
        Assert.Equal(New Size(800, 440), TempSetup.picLabel.Size)
        ' At zoom 2 the copy still lands under the click, in label units.
        TempSetup.listShapes.SelectedIndex = 0
        TempSetup.mstripCopy.PerformClick()
        Mouse(TempSetup, "MouseDown", MouseButtons.Right, 300, 200)
        TempSetup.mstripPasteHere.PerformClick()
        ' The click at (300, 200) in editor pixels is divided by the zoom: (300 / 2, 200 / 2) =
        ' (150, 100).
        Assert.Equal(New Point(150, 100), TempLabel.Shapes(4).Position)
        TempSetup.Close()
    End Sub

    <Fact>
    Public Sub ArrangeMovesTheSelectedShape()
        Dim TempSetup As fLabelsSetup = OpenSetup(New CircleClass, New RectangleClass, New TextClass)
        Dim TempLabel As LabelClass = TempSetup.TempCurrentLabel
        ' Entry 1 is the rectangle. It stays selected as it moves, so each click below acts on it.
        TempSetup.listShapes.SelectedIndex = 1
        ' Bring to Front puts it last, and Send to Back puts it first.
        TempSetup.mstripBringToFront.PerformClick()
        Assert.Equal({"Circle", "Text", "Rectangle"}, TempLabel.GetShapeNames)
        TempSetup.mstripSendToBack.PerformClick()
        Assert.Equal({"Rectangle", "Circle", "Text"}, TempLabel.GetShapeNames)
        ' Move Back in the first place changes nothing.
        TempSetup.mstripMoveBack.PerformClick()
        Assert.Equal({"Rectangle", "Circle", "Text"}, TempLabel.GetShapeNames)
        ' Move Forward steps one place per click: to second, then to last, and from last it stays
        ' where it is.
        TempSetup.mstripMoveForward.PerformClick()
        TempSetup.mstripMoveForward.PerformClick()
        TempSetup.mstripMoveForward.PerformClick()
        Assert.Equal({"Circle", "Text", "Rectangle"}, TempLabel.GetShapeNames)
        ' Move Back from last puts it in the middle.
        TempSetup.mstripMoveBack.PerformClick()
        Assert.Equal({"Circle", "Rectangle", "Text"}, TempLabel.GetShapeNames)
        TempSetup.Close()
    End Sub

    ''' <summary>
    ''' A text shape keeps its texture through the copies that OK and the next editor make.
    ''' </summary>
    <Fact>
    Public Sub TexturesGoToTheLabelOrTheLockedShape()
        Dim TempSetup As fLabelsSetup = OpenSetup(New TextClass)
        Dim TempLabel As LabelClass = TempSetup.TempCurrentLabel
        ' The texture dialog adds a second texture and closes with OK, and the label editor then
        ' shows two texture thumbnails.
        Answer(Sub() TempSetup.bBackSetup.PerformClick(), Sub(TempForm)
                                                              Dim TempBack As fBackSetup = TempForm
                                                              TempBack.mAddBack.PerformClick()
                                                              TempBack.OK_Button.PerformClick()
                                                          End Sub)
        Assert.Equal(2, TempSetup.flowBackTemplates.Controls.Count)
        ' With no shape selected, a texture thumbnail sets the label's Background to that template
        ' object itself.
        CallPrivate(TempSetup, "picBackTemplate_Click", TempSetup.flowBackTemplates.Controls(1), EventArgs.Empty)
        Assert.Same(Prg.BackgroundTemplates(1), TempLabel.Background)
        ' With the text shape selected, the thumbnail goes to the shape's Background instead, and
        ' the label keeps its own.
        TempSetup.listShapes.SelectedIndex = 0
        CallPrivate(TempSetup, "picBackTemplate_Click", TempSetup.flowBackTemplates.Controls(0), EventArgs.Empty)
        Assert.Same(Prg.BackgroundTemplates(0), TempLabel.Shapes(1).Background)
        Assert.Same(Prg.BackgroundTemplates(1), TempLabel.Background)
        ' OK stores the labels. The reopened editor reads them again, and the text shape's texture
        ' still has the start colour asserted below.
        TempSetup.OK_Button.PerformClick()

        TempSetup = New fLabelsSetup
        TempSetup.Show()
        Assert.Equal(Color.White.ToArgb, TempSetup.TempCurrentLabel.Shapes(1).Background.Gradient.StartColor.ToArgb)
        TempSetup.Close()
    End Sub

    <Fact>
    Public Sub TexturesAreEditedKeptByOkAndDroppedByCancel()
        StartMain()
        Dim TempBack As New fBackSetup
        TempBack.Show()
        ' After two adds the second texture, TempWorkBacks(1), is the one selected, and the colour
        ' buttons edit its gradient.
        TempBack.mAddBack.PerformClick()
        TempBack.mAddBack.PerformClick()
        Answer(Sub() TempBack.bColor1.PerformClick(), Sub(TempForm)
                                                          ' The colour is set on ColorDialog1 before the
                                                          ' dialog answers OK, since the button takes the
                                                          ' dialog's colour after it closes.
                                                          TempBack.ColorDialog1.Color = Color.Red
                                                          TempForm.DialogResult = DialogResult.OK
                                                      End Sub)
        Answer(Sub() TempBack.bColor2.PerformClick(), Sub(TempForm)
                                                          TempBack.ColorDialog1.Color = Color.Blue
                                                          TempForm.DialogResult = DialogResult.OK
                                                      End Sub)
        Dim TempGradient As GradientClass = TempBack.TempWorkBacks(1).Gradient
        Assert.Equal(Color.Red.ToArgb, TempGradient.StartColor.ToArgb)
        Assert.Equal(Color.Blue.ToArgb, TempGradient.EndColor.ToArgb)
        ' Transparencies are clamped to 0 to 100, and "12." may be typed on the way to "12.5".
        TempBack.tAlpha1.Text = "12."
        Assert.Equal("12.", TempBack.tAlpha1.Text)
        TempBack.tAlpha1.Text = "150"
        TempBack.tAlpha2.Text = "-5"
        Assert.Equal({"100", "0"}, {TempBack.tAlpha1.Text, TempBack.tAlpha2.Text})
        Assert.Equal({100.0F, 0.0F}, {TempGradient.Transparency1, TempGradient.Transparency2})
        ' Gradient angles are clamped rather than wrapped as shape angles are: 400 becomes 360.
        TempBack.comboAngle.Text = "400"
        Assert.Equal(360, TempGradient.Angle)
        ' The scroll bar sets both the angle box and the gradient.
        CallPrivate(TempBack, "HScrollBar1_Scroll", TempBack.HScrollBar1, New ScrollEventArgs(ScrollEventType.ThumbPosition, 90))
        Assert.Equal("90", TempBack.comboAngle.Text)
        Assert.Equal(90, TempGradient.Angle)

        ' A picture chosen in the file dialog has a rooted path here.
        Dim TempFile As String = TestFolder & "texture.png"
        Dim TempBitmap As New Bitmap(8, 8)
        TempBitmap.Save(TempFile, Imaging.ImageFormat.Png)
        ' Counting the answers shows that the file dialog opens only once.
        Dim TempAnswers As Integer = 0
        Answer(Sub() TempBack.bLoadPicture.PerformClick(), Sub(TempForm)
                                                               TempAnswers += 1
                                                               TypeAndConfirm(TempForm, TempFile)
                                                           End Sub)
        Assert.Equal(1, TempAnswers)
        ' The chosen path is kept as given, and the picture is loaded into BackImage.
        Assert.Equal(TempFile, TempBack.TempWorkBacks(1).PictureFile)
        Assert.NotNull(TempBack.TempWorkBacks(1).BackImage)
        ' Clear drops the loaded image.
        TempBack.bClear.PerformClick()
        Assert.Null(TempBack.TempWorkBacks(1).BackImage)

        ' Each thumbnail fills the boxes from its own texture: the first, never edited, shows 0
        ' and 0, and the second shows 100.
        CallPrivate(TempBack, "picBackTemplate_Click", TempBack.flowBackTemplates.Controls(0), EventArgs.Empty)
        Assert.Equal({"0", "0"}, {TempBack.tAlpha1.Text, TempBack.comboAngle.Text})
        CallPrivate(TempBack, "picBackTemplate_Click", TempBack.flowBackTemplates.Controls(1), EventArgs.Empty)
        Assert.Equal("100", TempBack.tAlpha1.Text)
        Assert.Equal("Delete the selected texture?", AnswerMessage(Sub() TempBack.mDeleteBack.PerformClick(), DialogResult.Yes))
        ' The boxes show the texture left selected.
        Assert.Equal({"0", "0"}, {TempBack.tAlpha1.Text, TempBack.comboAngle.Text})
        ' OK stores the one texture left.
        TempBack.OK_Button.PerformClick()
        Assert.Equal(1, Prg.BackgroundTemplates.Count)

        ' A new editor works on the stored textures, and Cancel drops the one added here.
        TempBack = New fBackSetup
        TempBack.Show()
        TempBack.mAddBack.PerformClick()
        TempBack.Cancel_Button.PerformClick()
        Assert.Equal(1, Prg.BackgroundTemplates.Count)
    End Sub
End Class
