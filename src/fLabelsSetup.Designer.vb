Partial Class fLabelsSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fLabelsSetup))
        Me.bBackSetup = New System.Windows.Forms.Button()
        Me.picLabel = New System.Windows.Forms.PictureBox()
        Me.menustripPicLabel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mstripSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripDeselect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mstripArrange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripBringToFront = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripSendToBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mstripMoveForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripMoveBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mstripCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripPasteHere = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mstripDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel23 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAddLabel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAddCurrentLabel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mDeleteLabel = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.flowLabelTemplates = New System.Windows.Forms.FlowLayoutPanel()
        Me.picLabelTemplate = New System.Windows.Forms.PictureBox()
        Me.flowBackTemplates = New System.Windows.Forms.FlowLayoutPanel()
        Me.picBackTemplate = New System.Windows.Forms.PictureBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.flowProperties = New System.Windows.Forms.FlowLayoutPanel()
        Me.groupPlacement = New System.Windows.Forms.GroupBox()
        Me.tAngle = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tHeight = New System.Windows.Forms.TextBox()
        Me.tWidth = New System.Windows.Forms.TextBox()
        Me.tPosY = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tPosX = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.groupBorder = New System.Windows.Forms.GroupBox()
        Me.tTransparency = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picBorderColor = New System.Windows.Forms.PictureBox()
        Me.bBorderColor = New System.Windows.Forms.Button()
        Me.lBorderWidth = New System.Windows.Forms.Label()
        Me.hscrollBorderWidth = New System.Windows.Forms.HScrollBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.groupCorners = New System.Windows.Forms.GroupBox()
        Me.lCornerRadius = New System.Windows.Forms.Label()
        Me.hscrollCornerRadius = New System.Windows.Forms.HScrollBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.groupFont = New System.Windows.Forms.GroupBox()
        Me.lFontName = New System.Windows.Forms.Label()
        Me.comboAlignment = New System.Windows.Forms.ComboBox()
        Me.tText = New System.Windows.Forms.TextBox()
        Me.bFontSelect = New System.Windows.Forms.Button()
        Me.listShapes = New System.Windows.Forms.ListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.menuPicLabelAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ShapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAddShapeCircle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAddShapeRectangle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripAddText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripAddInputText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripAddUPC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mstripAddUPCText = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.comboZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.stripSelectNext = New System.Windows.Forms.ToolStripButton()
        Me.stripSelectPrevious = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        CType(Me.picLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menustripPicLabel.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel23.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.flowLabelTemplates.SuspendLayout()
        CType(Me.picLabelTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flowBackTemplates.SuspendLayout()
        CType(Me.picBackTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.flowProperties.SuspendLayout()
        Me.groupPlacement.SuspendLayout()
        Me.groupBorder.SuspendLayout()
        CType(Me.picBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupCorners.SuspendLayout()
        Me.groupFont.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bBackSetup
        '
        Me.bBackSetup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bBackSetup.BackgroundImage = CType(resources.GetObject("bBackSetup.BackgroundImage"), System.Drawing.Image)
        Me.bBackSetup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bBackSetup.Dock = System.Windows.Forms.DockStyle.Top
        Me.bBackSetup.Image = CType(resources.GetObject("bBackSetup.Image"), System.Drawing.Image)
        Me.bBackSetup.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.bBackSetup.Location = New System.Drawing.Point(0, 0)
        Me.bBackSetup.Name = "bBackSetup"
        Me.bBackSetup.Size = New System.Drawing.Size(136, 60)
        Me.bBackSetup.TabIndex = 16
        Me.bBackSetup.Text = "Texture Templates Setup"
        Me.bBackSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bBackSetup.UseVisualStyleBackColor = True
        '
        'picLabel
        '
        Me.picLabel.BackColor = System.Drawing.Color.White
        Me.picLabel.ContextMenuStrip = Me.menustripPicLabel
        Me.picLabel.Location = New System.Drawing.Point(6, 6)
        Me.picLabel.Name = "picLabel"
        Me.picLabel.Size = New System.Drawing.Size(400, 220)
        Me.picLabel.TabIndex = 17
        Me.picLabel.TabStop = False
        '
        'menustripPicLabel
        '
        Me.menustripPicLabel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mstripSelect, Me.mstripDeselect, Me.ToolStripSeparator6, Me.mstripArrange, Me.ToolStripSeparator5, Me.mstripCut, Me.mstripCopy, Me.mstripPaste, Me.mstripPasteHere, Me.ToolStripSeparator4, Me.mstripDelete})
        Me.menustripPicLabel.Name = "menustripPicLabel"
        Me.menustripPicLabel.Size = New System.Drawing.Size(129, 198)
        '
        'mstripSelect
        '
        Me.mstripSelect.Name = "mstripSelect"
        Me.mstripSelect.Size = New System.Drawing.Size(128, 22)
        Me.mstripSelect.Text = "Select"
        '
        'mstripDeselect
        '
        Me.mstripDeselect.Name = "mstripDeselect"
        Me.mstripDeselect.Size = New System.Drawing.Size(128, 22)
        Me.mstripDeselect.Text = "Deselect"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(125, 6)
        '
        'mstripArrange
        '
        Me.mstripArrange.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mstripBringToFront, Me.mstripSendToBack, Me.ToolStripSeparator1, Me.mstripMoveForward, Me.mstripMoveBack})
        Me.mstripArrange.Name = "mstripArrange"
        Me.mstripArrange.Size = New System.Drawing.Size(128, 22)
        Me.mstripArrange.Text = "Arrange"
        '
        'mstripBringToFront
        '
        Me.mstripBringToFront.Name = "mstripBringToFront"
        Me.mstripBringToFront.Size = New System.Drawing.Size(148, 22)
        Me.mstripBringToFront.Text = "Bring to front"
        '
        'mstripSendToBack
        '
        Me.mstripSendToBack.Name = "mstripSendToBack"
        Me.mstripSendToBack.Size = New System.Drawing.Size(148, 22)
        Me.mstripSendToBack.Text = "Send to back"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'mstripMoveForward
        '
        Me.mstripMoveForward.Name = "mstripMoveForward"
        Me.mstripMoveForward.Size = New System.Drawing.Size(148, 22)
        Me.mstripMoveForward.Text = "Move forward"
        '
        'mstripMoveBack
        '
        Me.mstripMoveBack.Name = "mstripMoveBack"
        Me.mstripMoveBack.Size = New System.Drawing.Size(148, 22)
        Me.mstripMoveBack.Text = "Move back"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(125, 6)
        '
        'mstripCut
        '
        Me.mstripCut.Name = "mstripCut"
        Me.mstripCut.Size = New System.Drawing.Size(128, 22)
        Me.mstripCut.Text = "Cut"
        '
        'mstripCopy
        '
        Me.mstripCopy.Name = "mstripCopy"
        Me.mstripCopy.Size = New System.Drawing.Size(128, 22)
        Me.mstripCopy.Text = "Copy"
        '
        'mstripPaste
        '
        Me.mstripPaste.Name = "mstripPaste"
        Me.mstripPaste.Size = New System.Drawing.Size(128, 22)
        Me.mstripPaste.Text = "Paste"
        '
        'mstripPasteHere
        '
        Me.mstripPasteHere.Name = "mstripPasteHere"
        Me.mstripPasteHere.Size = New System.Drawing.Size(128, 22)
        Me.mstripPasteHere.Text = "Paste here"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(125, 6)
        '
        'mstripDelete
        '
        Me.mstripDelete.Name = "mstripDelete"
        Me.mstripDelete.Size = New System.Drawing.Size(128, 22)
        Me.mstripDelete.Text = "Delete"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FlowLayoutPanel1.Controls.Add(Me.picLabel)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(642, 401)
        Me.FlowLayoutPanel1.TabIndex = 18
        '
        'FlowLayoutPanel23
        '
        Me.FlowLayoutPanel23.AutoSize = True
        Me.FlowLayoutPanel23.BackgroundImage = CType(resources.GetObject("FlowLayoutPanel23.BackgroundImage"), System.Drawing.Image)
        Me.FlowLayoutPanel23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FlowLayoutPanel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FlowLayoutPanel23.Controls.Add(Me.PictureBox9)
        Me.FlowLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel23.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel23.Name = "FlowLayoutPanel23"
        Me.FlowLayoutPanel23.Size = New System.Drawing.Size(56, 606)
        Me.FlowLayoutPanel23.TabIndex = 19
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(1, 1)
        Me.PictureBox9.Margin = New System.Windows.Forms.Padding(1)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 0
        Me.PictureBox9.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackgroundToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1005, 24)
        Me.MenuStrip1.TabIndex = 32
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BackgroundToolStripMenuItem
        '
        Me.BackgroundToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAddLabel, Me.mAddCurrentLabel, Me.ToolStripSeparator7, Me.mDeleteLabel})
        Me.BackgroundToolStripMenuItem.Name = "BackgroundToolStripMenuItem"
        Me.BackgroundToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.BackgroundToolStripMenuItem.Text = "Label"
        '
        'mAddLabel
        '
        Me.mAddLabel.Name = "mAddLabel"
        Me.mAddLabel.Size = New System.Drawing.Size(223, 22)
        Me.mAddLabel.Text = "Add"
        '
        'mAddCurrentLabel
        '
        Me.mAddCurrentLabel.Name = "mAddCurrentLabel"
        Me.mAddCurrentLabel.Size = New System.Drawing.Size(223, 22)
        Me.mAddCurrentLabel.Text = "Add current document label"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(220, 6)
        '
        'mDeleteLabel
        '
        Me.mDeleteLabel.Name = "mDeleteLabel"
        Me.mDeleteLabel.Size = New System.Drawing.Size(223, 22)
        Me.mDeleteLabel.Text = "Delete"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel2MinSize = 35
        Me.SplitContainer1.Size = New System.Drawing.Size(999, 669)
        Me.SplitContainer1.SplitterDistance = 612
        Me.SplitContainer1.SplitterWidth = 10
        Me.SplitContainer1.TabIndex = 33
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.FlowLayoutPanel23)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer2.Panel2.Enabled = False
        Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.SplitContainer2.Size = New System.Drawing.Size(999, 612)
        Me.SplitContainer2.SplitterDistance = 335
        Me.SplitContainer2.SplitterWidth = 10
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(59, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.flowLabelTemplates)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.flowBackTemplates)
        Me.SplitContainer3.Panel2.Controls.Add(Me.bBackSetup)
        Me.SplitContainer3.Size = New System.Drawing.Size(273, 606)
        Me.SplitContainer3.SplitterDistance = 133
        Me.SplitContainer3.TabIndex = 20
        '
        'flowLabelTemplates
        '
        Me.flowLabelTemplates.AutoScroll = True
        Me.flowLabelTemplates.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.flowLabelTemplates.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flowLabelTemplates.Controls.Add(Me.picLabelTemplate)
        Me.flowLabelTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowLabelTemplates.Location = New System.Drawing.Point(0, 0)
        Me.flowLabelTemplates.Name = "flowLabelTemplates"
        Me.flowLabelTemplates.Padding = New System.Windows.Forms.Padding(2)
        Me.flowLabelTemplates.Size = New System.Drawing.Size(133, 606)
        Me.flowLabelTemplates.TabIndex = 30
        '
        'picLabelTemplate
        '
        Me.picLabelTemplate.BackColor = System.Drawing.Color.White
        Me.picLabelTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLabelTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLabelTemplate.Location = New System.Drawing.Point(5, 5)
        Me.picLabelTemplate.Name = "picLabelTemplate"
        Me.picLabelTemplate.Size = New System.Drawing.Size(100, 60)
        Me.picLabelTemplate.TabIndex = 18
        Me.picLabelTemplate.TabStop = False
        Me.picLabelTemplate.Visible = False
        '
        'flowBackTemplates
        '
        Me.flowBackTemplates.AutoScroll = True
        Me.flowBackTemplates.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.flowBackTemplates.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flowBackTemplates.Controls.Add(Me.picBackTemplate)
        Me.flowBackTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowBackTemplates.Location = New System.Drawing.Point(0, 60)
        Me.flowBackTemplates.Name = "flowBackTemplates"
        Me.flowBackTemplates.Padding = New System.Windows.Forms.Padding(2)
        Me.flowBackTemplates.Size = New System.Drawing.Size(136, 546)
        Me.flowBackTemplates.TabIndex = 31
        '
        'picBackTemplate
        '
        Me.picBackTemplate.BackColor = System.Drawing.Color.White
        Me.picBackTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBackTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBackTemplate.Location = New System.Drawing.Point(5, 5)
        Me.picBackTemplate.Name = "picBackTemplate"
        Me.picBackTemplate.Size = New System.Drawing.Size(100, 60)
        Me.picBackTemplate.TabIndex = 18
        Me.picBackTemplate.TabStop = False
        Me.picBackTemplate.Visible = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(3, 30)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.SplitContainer4.Panel1.Padding = New System.Windows.Forms.Padding(3)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.flowProperties)
        Me.SplitContainer4.Panel2.Controls.Add(Me.listShapes)
        Me.SplitContainer4.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.SplitContainer4.Size = New System.Drawing.Size(648, 579)
        Me.SplitContainer4.SplitterDistance = 407
        Me.SplitContainer4.SplitterWidth = 10
        Me.SplitContainer4.TabIndex = 21
        '
        'flowProperties
        '
        Me.flowProperties.AutoScroll = True
        Me.flowProperties.Controls.Add(Me.groupPlacement)
        Me.flowProperties.Controls.Add(Me.groupBorder)
        Me.flowProperties.Controls.Add(Me.groupCorners)
        Me.flowProperties.Controls.Add(Me.groupFont)
        Me.flowProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowProperties.Location = New System.Drawing.Point(158, 3)
        Me.flowProperties.Name = "flowProperties"
        Me.flowProperties.Size = New System.Drawing.Size(487, 156)
        Me.flowProperties.TabIndex = 20
        '
        'groupPlacement
        '
        Me.groupPlacement.Controls.Add(Me.tAngle)
        Me.groupPlacement.Controls.Add(Me.Label6)
        Me.groupPlacement.Controls.Add(Me.tHeight)
        Me.groupPlacement.Controls.Add(Me.tWidth)
        Me.groupPlacement.Controls.Add(Me.tPosY)
        Me.groupPlacement.Controls.Add(Me.Label3)
        Me.groupPlacement.Controls.Add(Me.tPosX)
        Me.groupPlacement.Controls.Add(Me.Label4)
        Me.groupPlacement.Location = New System.Drawing.Point(3, 3)
        Me.groupPlacement.Name = "groupPlacement"
        Me.groupPlacement.Size = New System.Drawing.Size(187, 102)
        Me.groupPlacement.TabIndex = 3
        Me.groupPlacement.TabStop = False
        Me.groupPlacement.Text = "Placement"
        Me.groupPlacement.Visible = False
        '
        'tAngle
        '
        Me.tAngle.Location = New System.Drawing.Point(67, 62)
        Me.tAngle.Name = "tAngle"
        Me.tAngle.Size = New System.Drawing.Size(51, 20)
        Me.tAngle.TabIndex = 7
        Me.tAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Angle"
        '
        'tHeight
        '
        Me.tHeight.Location = New System.Drawing.Point(124, 36)
        Me.tHeight.Name = "tHeight"
        Me.tHeight.Size = New System.Drawing.Size(55, 20)
        Me.tHeight.TabIndex = 5
        Me.tHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tWidth
        '
        Me.tWidth.Location = New System.Drawing.Point(67, 36)
        Me.tWidth.Name = "tWidth"
        Me.tWidth.Size = New System.Drawing.Size(51, 20)
        Me.tWidth.TabIndex = 4
        Me.tWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tPosY
        '
        Me.tPosY.Location = New System.Drawing.Point(124, 13)
        Me.tPosY.Name = "tPosY"
        Me.tPosY.Size = New System.Drawing.Size(55, 20)
        Me.tPosY.TabIndex = 3
        Me.tPosY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Size %"
        '
        'tPosX
        '
        Me.tPosX.Location = New System.Drawing.Point(67, 13)
        Me.tPosX.Name = "tPosX"
        Me.tPosX.Size = New System.Drawing.Size(51, 20)
        Me.tPosX.TabIndex = 1
        Me.tPosX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Position %"
        '
        'groupBorder
        '
        Me.groupBorder.Controls.Add(Me.tTransparency)
        Me.groupBorder.Controls.Add(Me.Label2)
        Me.groupBorder.Controls.Add(Me.picBorderColor)
        Me.groupBorder.Controls.Add(Me.bBorderColor)
        Me.groupBorder.Controls.Add(Me.lBorderWidth)
        Me.groupBorder.Controls.Add(Me.hscrollBorderWidth)
        Me.groupBorder.Controls.Add(Me.Label1)
        Me.groupBorder.Location = New System.Drawing.Point(196, 3)
        Me.groupBorder.Name = "groupBorder"
        Me.groupBorder.Size = New System.Drawing.Size(135, 102)
        Me.groupBorder.TabIndex = 0
        Me.groupBorder.TabStop = False
        Me.groupBorder.Text = "Border"
        Me.groupBorder.Visible = False
        '
        'tTransparency
        '
        Me.tTransparency.Location = New System.Drawing.Point(95, 74)
        Me.tTransparency.Name = "tTransparency"
        Me.tTransparency.Size = New System.Drawing.Size(30, 20)
        Me.tTransparency.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Transparency %"
        '
        'picBorderColor
        '
        Me.picBorderColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBorderColor.Location = New System.Drawing.Point(105, 48)
        Me.picBorderColor.Name = "picBorderColor"
        Me.picBorderColor.Size = New System.Drawing.Size(20, 20)
        Me.picBorderColor.TabIndex = 4
        Me.picBorderColor.TabStop = False
        '
        'bBorderColor
        '
        Me.bBorderColor.Location = New System.Drawing.Point(6, 47)
        Me.bBorderColor.Name = "bBorderColor"
        Me.bBorderColor.Size = New System.Drawing.Size(61, 21)
        Me.bBorderColor.TabIndex = 3
        Me.bBorderColor.Text = "Color"
        Me.bBorderColor.UseVisualStyleBackColor = True
        '
        'lBorderWidth
        '
        Me.lBorderWidth.Location = New System.Drawing.Point(57, 16)
        Me.lBorderWidth.Name = "lBorderWidth"
        Me.lBorderWidth.Size = New System.Drawing.Size(68, 13)
        Me.lBorderWidth.TabIndex = 2
        Me.lBorderWidth.Text = "lBorderWidth"
        Me.lBorderWidth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hscrollBorderWidth
        '
        Me.hscrollBorderWidth.LargeChange = 1
        Me.hscrollBorderWidth.Location = New System.Drawing.Point(9, 29)
        Me.hscrollBorderWidth.Maximum = 20
        Me.hscrollBorderWidth.Name = "hscrollBorderWidth"
        Me.hscrollBorderWidth.Size = New System.Drawing.Size(116, 15)
        Me.hscrollBorderWidth.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Width"
        '
        'groupCorners
        '
        Me.groupCorners.Controls.Add(Me.lCornerRadius)
        Me.groupCorners.Controls.Add(Me.hscrollCornerRadius)
        Me.groupCorners.Controls.Add(Me.Label5)
        Me.groupCorners.Location = New System.Drawing.Point(3, 111)
        Me.groupCorners.Name = "groupCorners"
        Me.groupCorners.Size = New System.Drawing.Size(135, 102)
        Me.groupCorners.TabIndex = 1
        Me.groupCorners.TabStop = False
        Me.groupCorners.Text = "Corners"
        Me.groupCorners.Visible = False
        '
        'lCornerRadius
        '
        Me.lCornerRadius.Location = New System.Drawing.Point(57, 16)
        Me.lCornerRadius.Name = "lCornerRadius"
        Me.lCornerRadius.Size = New System.Drawing.Size(68, 13)
        Me.lCornerRadius.TabIndex = 2
        Me.lCornerRadius.Text = "lCornerRadius"
        Me.lCornerRadius.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hscrollCornerRadius
        '
        Me.hscrollCornerRadius.LargeChange = 1
        Me.hscrollCornerRadius.Location = New System.Drawing.Point(9, 29)
        Me.hscrollCornerRadius.Maximum = 50
        Me.hscrollCornerRadius.Name = "hscrollCornerRadius"
        Me.hscrollCornerRadius.Size = New System.Drawing.Size(116, 15)
        Me.hscrollCornerRadius.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Radius"
        '
        'groupFont
        '
        Me.groupFont.Controls.Add(Me.lFontName)
        Me.groupFont.Controls.Add(Me.comboAlignment)
        Me.groupFont.Controls.Add(Me.tText)
        Me.groupFont.Controls.Add(Me.bFontSelect)
        Me.groupFont.Location = New System.Drawing.Point(144, 111)
        Me.groupFont.Name = "groupFont"
        Me.groupFont.Size = New System.Drawing.Size(234, 102)
        Me.groupFont.TabIndex = 2
        Me.groupFont.TabStop = False
        Me.groupFont.Text = "Text"
        Me.groupFont.Visible = False
        '
        'lFontName
        '
        Me.lFontName.AutoSize = True
        Me.lFontName.Location = New System.Drawing.Point(6, 69)
        Me.lFontName.Name = "lFontName"
        Me.lFontName.Size = New System.Drawing.Size(39, 13)
        Me.lFontName.TabIndex = 7
        Me.lFontName.Text = "Label7"
        '
        'comboAlignment
        '
        Me.comboAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAlignment.FormattingEnabled = True
        Me.comboAlignment.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Me.comboAlignment.Location = New System.Drawing.Point(118, 45)
        Me.comboAlignment.Name = "comboAlignment"
        Me.comboAlignment.Size = New System.Drawing.Size(106, 21)
        Me.comboAlignment.TabIndex = 6
        '
        'tText
        '
        Me.tText.Location = New System.Drawing.Point(6, 46)
        Me.tText.Name = "tText"
        Me.tText.Size = New System.Drawing.Size(106, 20)
        Me.tText.TabIndex = 5
        '
        'bFontSelect
        '
        Me.bFontSelect.Location = New System.Drawing.Point(6, 19)
        Me.bFontSelect.Name = "bFontSelect"
        Me.bFontSelect.Size = New System.Drawing.Size(107, 21)
        Me.bFontSelect.TabIndex = 4
        Me.bFontSelect.Text = "Select Font"
        Me.bFontSelect.UseVisualStyleBackColor = True
        '
        'listShapes
        '
        Me.listShapes.Dock = System.Windows.Forms.DockStyle.Left
        Me.listShapes.FormattingEnabled = True
        Me.listShapes.Location = New System.Drawing.Point(3, 3)
        Me.listShapes.Name = "listShapes"
        Me.listShapes.Size = New System.Drawing.Size(155, 156)
        Me.listShapes.TabIndex = 21
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPicLabelAdd, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.comboZoom, Me.ToolStripSeparator3, Me.ToolStripLabel4, Me.stripSelectNext, Me.stripSelectPrevious})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(648, 27)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'menuPicLabelAdd
        '
        Me.menuPicLabelAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.menuPicLabelAdd.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShapeToolStripMenuItem, Me.mstripAddText, Me.mstripAddInputText, Me.mstripAddUPC, Me.mstripAddUPCText})
        Me.menuPicLabelAdd.Image = CType(resources.GetObject("menuPicLabelAdd.Image"), System.Drawing.Image)
        Me.menuPicLabelAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuPicLabelAdd.Name = "menuPicLabelAdd"
        Me.menuPicLabelAdd.Size = New System.Drawing.Size(42, 24)
        Me.menuPicLabelAdd.Text = "Add"
        '
        'ShapeToolStripMenuItem
        '
        Me.ShapeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAddShapeCircle, Me.mAddShapeRectangle})
        Me.ShapeToolStripMenuItem.Name = "ShapeToolStripMenuItem"
        Me.ShapeToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ShapeToolStripMenuItem.Text = "Shape"
        '
        'mAddShapeCircle
        '
        Me.mAddShapeCircle.Name = "mAddShapeCircle"
        Me.mAddShapeCircle.Size = New System.Drawing.Size(126, 22)
        Me.mAddShapeCircle.Text = "Circle"
        '
        'mAddShapeRectangle
        '
        Me.mAddShapeRectangle.Name = "mAddShapeRectangle"
        Me.mAddShapeRectangle.Size = New System.Drawing.Size(126, 22)
        Me.mAddShapeRectangle.Text = "Rectangle"
        '
        'mstripAddText
        '
        Me.mstripAddText.Name = "mstripAddText"
        Me.mstripAddText.Size = New System.Drawing.Size(126, 22)
        Me.mstripAddText.Text = "Text"
        '
        'mstripAddInputText
        '
        Me.mstripAddInputText.Name = "mstripAddInputText"
        Me.mstripAddInputText.Size = New System.Drawing.Size(126, 22)
        Me.mstripAddInputText.Text = "Input text"
        '
        'mstripAddUPC
        '
        Me.mstripAddUPC.Name = "mstripAddUPC"
        Me.mstripAddUPC.Size = New System.Drawing.Size(126, 22)
        Me.mstripAddUPC.Text = "UPC code"
        '
        'mstripAddUPCText
        '
        Me.mstripAddUPCText.Name = "mstripAddUPCText"
        Me.mstripAddUPCText.Size = New System.Drawing.Size(126, 22)
        Me.mstripAddUPCText.Text = "UPC text"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(39, 24)
        Me.ToolStripLabel1.Text = "Zoom"
        '
        'comboZoom
        '
        Me.comboZoom.AutoSize = False
        Me.comboZoom.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.comboZoom.Items.AddRange(New Object() {".25", ".5", ".75", "1", "1.5", "2"})
        Me.comboZoom.Margin = New System.Windows.Forms.Padding(2)
        Me.comboZoom.Name = "comboZoom"
        Me.comboZoom.Size = New System.Drawing.Size(50, 23)
        Me.comboZoom.Text = "1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(38, 24)
        Me.ToolStripLabel4.Text = "Select"
        '
        'stripSelectNext
        '
        Me.stripSelectNext.BackgroundImage = CType(resources.GetObject("stripSelectNext.BackgroundImage"), System.Drawing.Image)
        Me.stripSelectNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.stripSelectNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.stripSelectNext.Image = CType(resources.GetObject("stripSelectNext.Image"), System.Drawing.Image)
        Me.stripSelectNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.stripSelectNext.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
        Me.stripSelectNext.Name = "stripSelectNext"
        Me.stripSelectNext.Size = New System.Drawing.Size(35, 24)
        Me.stripSelectNext.Text = "Next"
        '
        'stripSelectPrevious
        '
        Me.stripSelectPrevious.BackgroundImage = CType(resources.GetObject("stripSelectPrevious.BackgroundImage"), System.Drawing.Image)
        Me.stripSelectPrevious.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.stripSelectPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.stripSelectPrevious.Image = CType(resources.GetObject("stripSelectPrevious.Image"), System.Drawing.Image)
        Me.stripSelectPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.stripSelectPrevious.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
        Me.stripSelectPrevious.Name = "stripSelectPrevious"
        Me.stripSelectPrevious.Size = New System.Drawing.Size(56, 24)
        Me.stripSelectPrevious.Text = "Previous"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(826, 11)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(170, 33)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(78, 27)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(88, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(78, 27)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(1005, 675)
        Me.Panel1.TabIndex = 34
        '
        'fLabelsSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1005, 699)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fLabelsSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PLM - Label Templates Setup"
        CType(Me.picLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menustripPicLabel.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel23.ResumeLayout(False)
        Me.FlowLayoutPanel23.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.flowLabelTemplates.ResumeLayout(False)
        CType(Me.picLabelTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flowBackTemplates.ResumeLayout(False)
        CType(Me.picBackTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.flowProperties.ResumeLayout(False)
        Me.groupPlacement.ResumeLayout(False)
        Me.groupPlacement.PerformLayout()
        Me.groupBorder.ResumeLayout(False)
        Me.groupBorder.PerformLayout()
        CType(Me.picBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupCorners.ResumeLayout(False)
        Me.groupCorners.PerformLayout()
        Me.groupFont.ResumeLayout(False)
        Me.groupFont.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
