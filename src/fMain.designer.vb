<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mExportTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mImportTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mShowUPCCRC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mShowUPCLeading = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mInfoHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mInfoCheckUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.flowPicPage = New System.Windows.Forms.FlowLayoutPanel()
        Me.picPage = New System.Windows.Forms.PictureBox()
        Me.flowLabelTemplates = New System.Windows.Forms.FlowLayoutPanel()
        Me.picLabelTemplate = New System.Windows.Forms.PictureBox()
        Me.picDot = New System.Windows.Forms.PictureBox()
        Me.bLabelsSetup = New System.Windows.Forms.Button()
        Me.flowDocumentTemplates = New System.Windows.Forms.FlowLayoutPanel()
        Me.bPageTemplate = New System.Windows.Forms.Button()
        Me.bPagesSetup = New System.Windows.Forms.Button()
        Me.stripPicPage = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.comboMode = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.comboZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.striptUpcStart = New System.Windows.Forms.ToolStripTextBox()
        Me.stripAutoUPC = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerWeb = New System.Windows.Forms.Timer(Me.components)
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.panelWorkArea = New System.Windows.Forms.Panel()
        Me.panelMenu = New System.Windows.Forms.Panel()
        Me.panelLeft = New System.Windows.Forms.Panel()
        Me.panelFlowLabelTemplates = New System.Windows.Forms.Panel()
        Me.panelLabelTemplates = New System.Windows.Forms.Panel()
        Me.panelLeftPageTemplate = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        Me.flowPicPage.SuspendLayout()
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flowLabelTemplates.SuspendLayout()
        CType(Me.picLabelTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flowDocumentTemplates.SuspendLayout()
        Me.stripPicPage.SuspendLayout()
        Me.panelMain.SuspendLayout()
        Me.panelWorkArea.SuspendLayout()
        Me.panelMenu.SuspendLayout()
        Me.panelLeft.SuspendLayout()
        Me.panelFlowLabelTemplates.SuspendLayout()
        Me.panelLabelTemplates.SuspendLayout()
        Me.panelLeftPageTemplate.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFile, Me.mView, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(922, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mFile
        '
        Me.mFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mNew, Me.mFileOpen, Me.ToolStripSeparator2, Me.mSave, Me.mSaveAs, Me.ToolStripSeparator1, Me.mExportTemplates, Me.mImportTemplates, Me.ToolStripSeparator4, Me.mPrint, Me.ToolStripSeparator5, Me.mOrder, Me.ToolStripSeparator6, Me.mExit})
        Me.mFile.Name = "mFile"
        Me.mFile.Size = New System.Drawing.Size(37, 20)
        Me.mFile.Text = "&File"
        '
        'mNew
        '
        Me.mNew.Name = "mNew"
        Me.mNew.Size = New System.Drawing.Size(299, 22)
        Me.mNew.Text = "&New"
        '
        'mFileOpen
        '
        Me.mFileOpen.Name = "mFileOpen"
        Me.mFileOpen.Size = New System.Drawing.Size(299, 22)
        Me.mFileOpen.Text = "&Open"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(296, 6)
        '
        'mSave
        '
        Me.mSave.Name = "mSave"
        Me.mSave.Size = New System.Drawing.Size(299, 22)
        Me.mSave.Text = "&Save"
        '
        'mSaveAs
        '
        Me.mSaveAs.Name = "mSaveAs"
        Me.mSaveAs.Size = New System.Drawing.Size(299, 22)
        Me.mSaveAs.Text = "Save &as"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(296, 6)
        '
        'mExportTemplates
        '
        Me.mExportTemplates.Name = "mExportTemplates"
        Me.mExportTemplates.Size = New System.Drawing.Size(299, 22)
        Me.mExportTemplates.Text = "Export Templates"
        '
        'mImportTemplates
        '
        Me.mImportTemplates.Name = "mImportTemplates"
        Me.mImportTemplates.Size = New System.Drawing.Size(299, 22)
        Me.mImportTemplates.Text = "Import Templates"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(296, 6)
        '
        'mPrint
        '
        Me.mPrint.Name = "mPrint"
        Me.mPrint.Size = New System.Drawing.Size(299, 22)
        Me.mPrint.Text = "&Print"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(296, 6)
        '
        'mOrder
        '
        Me.mOrder.Name = "mOrder"
        Me.mOrder.Size = New System.Drawing.Size(299, 22)
        Me.mOrder.Text = "Online store (Label sheets, coin holders, ...)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(296, 6)
        '
        'mExit
        '
        Me.mExit.Name = "mExit"
        Me.mExit.Size = New System.Drawing.Size(299, 22)
        Me.mExit.Text = "E&xit"
        '
        'mView
        '
        Me.mView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mShowUPCCRC, Me.mShowUPCLeading})
        Me.mView.Name = "mView"
        Me.mView.Size = New System.Drawing.Size(44, 20)
        Me.mView.Text = "&View"
        '
        'mShowUPCCRC
        '
        Me.mShowUPCCRC.Name = "mShowUPCCRC"
        Me.mShowUPCCRC.Size = New System.Drawing.Size(236, 22)
        Me.mShowUPCCRC.Text = "Show UPC &verification number"
        '
        'mShowUPCLeading
        '
        Me.mShowUPCLeading.Name = "mShowUPCLeading"
        Me.mShowUPCLeading.Size = New System.Drawing.Size(236, 22)
        Me.mShowUPCLeading.Text = "Show UPC &leading zeros"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mInfoHelp, Me.mInfoCheckUpdate, Me.mAbout})
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.InfoToolStripMenuItem.Text = "&Info"
        '
        'mInfoHelp
        '
        Me.mInfoHelp.Name = "mInfoHelp"
        Me.mInfoHelp.Size = New System.Drawing.Size(192, 22)
        Me.mInfoHelp.Text = "&Manual"
        '
        'mInfoCheckUpdate
        '
        Me.mInfoCheckUpdate.Name = "mInfoCheckUpdate"
        Me.mInfoCheckUpdate.Size = New System.Drawing.Size(192, 22)
        Me.mInfoCheckUpdate.Text = "Check for PLM &update"
        '
        'mAbout
        '
        Me.mAbout.Name = "mAbout"
        Me.mAbout.Size = New System.Drawing.Size(192, 22)
        Me.mAbout.Text = "&About"
        '
        'flowPicPage
        '
        Me.flowPicPage.AutoScroll = True
        Me.flowPicPage.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.flowPicPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flowPicPage.Controls.Add(Me.picPage)
        Me.flowPicPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowPicPage.Location = New System.Drawing.Point(5, 5)
        Me.flowPicPage.Name = "flowPicPage"
        Me.flowPicPage.Size = New System.Drawing.Size(360, 376)
        Me.flowPicPage.TabIndex = 1
        '
        'picPage
        '
        Me.picPage.BackColor = System.Drawing.Color.White
        Me.picPage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picPage.Location = New System.Drawing.Point(0, 0)
        Me.picPage.Margin = New System.Windows.Forms.Padding(0)
        Me.picPage.Name = "picPage"
        Me.picPage.Size = New System.Drawing.Size(650, 508)
        Me.picPage.TabIndex = 0
        Me.picPage.TabStop = False
        Me.picPage.Visible = False
        '
        'flowLabelTemplates
        '
        Me.flowLabelTemplates.AutoScroll = True
        Me.flowLabelTemplates.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flowLabelTemplates.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.flowLabelTemplates.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flowLabelTemplates.Controls.Add(Me.picLabelTemplate)
        Me.flowLabelTemplates.Controls.Add(Me.picDot)
        Me.flowLabelTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowLabelTemplates.Location = New System.Drawing.Point(5, 5)
        Me.flowLabelTemplates.Name = "flowLabelTemplates"
        Me.flowLabelTemplates.Size = New System.Drawing.Size(140, 275)
        Me.flowLabelTemplates.TabIndex = 9
        '
        'picLabelTemplate
        '
        Me.picLabelTemplate.BackColor = System.Drawing.Color.White
        Me.picLabelTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLabelTemplate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLabelTemplate.Location = New System.Drawing.Point(3, 3)
        Me.picLabelTemplate.Name = "picLabelTemplate"
        Me.picLabelTemplate.Size = New System.Drawing.Size(100, 60)
        Me.picLabelTemplate.TabIndex = 19
        Me.picLabelTemplate.TabStop = False
        Me.picLabelTemplate.Visible = False
        '
        'picDot
        '
        Me.picDot.Image = CType(resources.GetObject("picDot.Image"), System.Drawing.Image)
        Me.picDot.Location = New System.Drawing.Point(109, 3)
        Me.picDot.Name = "picDot"
        Me.picDot.Size = New System.Drawing.Size(10, 10)
        Me.picDot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDot.TabIndex = 20
        Me.picDot.TabStop = False
        Me.picDot.Visible = False
        '
        'bLabelsSetup
        '
        Me.bLabelsSetup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bLabelsSetup.BackgroundImage = CType(resources.GetObject("bLabelsSetup.BackgroundImage"), System.Drawing.Image)
        Me.bLabelsSetup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bLabelsSetup.Image = CType(resources.GetObject("bLabelsSetup.Image"), System.Drawing.Image)
        Me.bLabelsSetup.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.bLabelsSetup.Location = New System.Drawing.Point(3, 3)
        Me.bLabelsSetup.Name = "bLabelsSetup"
        Me.bLabelsSetup.Size = New System.Drawing.Size(142, 60)
        Me.bLabelsSetup.TabIndex = 0
        Me.bLabelsSetup.Text = "Label Templates Setup"
        Me.bLabelsSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bLabelsSetup.UseVisualStyleBackColor = True
        '
        'flowDocumentTemplates
        '
        Me.flowDocumentTemplates.AutoScroll = True
        Me.flowDocumentTemplates.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flowDocumentTemplates.BackColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.flowDocumentTemplates.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flowDocumentTemplates.Controls.Add(Me.bPageTemplate)
        Me.flowDocumentTemplates.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flowDocumentTemplates.Location = New System.Drawing.Point(0, 171)
        Me.flowDocumentTemplates.Name = "flowDocumentTemplates"
        Me.flowDocumentTemplates.Size = New System.Drawing.Size(150, 180)
        Me.flowDocumentTemplates.TabIndex = 6
        '
        'bPageTemplate
        '
        Me.bPageTemplate.BackgroundImage = CType(resources.GetObject("bPageTemplate.BackgroundImage"), System.Drawing.Image)
        Me.bPageTemplate.Location = New System.Drawing.Point(3, 3)
        Me.bPageTemplate.Name = "bPageTemplate"
        Me.bPageTemplate.Size = New System.Drawing.Size(100, 75)
        Me.bPageTemplate.TabIndex = 1
        Me.bPageTemplate.Text = "Thermal Printer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 x 12"
        Me.bPageTemplate.UseVisualStyleBackColor = True
        Me.bPageTemplate.Visible = False
        '
        'bPagesSetup
        '
        Me.bPagesSetup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bPagesSetup.BackgroundImage = CType(resources.GetObject("bPagesSetup.BackgroundImage"), System.Drawing.Image)
        Me.bPagesSetup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bPagesSetup.Image = CType(resources.GetObject("bPagesSetup.Image"), System.Drawing.Image)
        Me.bPagesSetup.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.bPagesSetup.Location = New System.Drawing.Point(5, 3)
        Me.bPagesSetup.Name = "bPagesSetup"
        Me.bPagesSetup.Size = New System.Drawing.Size(140, 60)
        Me.bPagesSetup.TabIndex = 1
        Me.bPagesSetup.Text = "Page Template Setup"
        Me.bPagesSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bPagesSetup.UseVisualStyleBackColor = True
        '
        'stripPicPage
        '
        Me.stripPicPage.Dock = System.Windows.Forms.DockStyle.None
        Me.stripPicPage.Enabled = False
        Me.stripPicPage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.comboMode, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.comboZoom, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.striptUpcStart, Me.stripAutoUPC})
        Me.stripPicPage.Location = New System.Drawing.Point(3, 3)
        Me.stripPicPage.Name = "stripPicPage"
        Me.stripPicPage.Size = New System.Drawing.Size(522, 25)
        Me.stripPicPage.TabIndex = 3
        Me.stripPicPage.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripLabel3.Text = "Mode"
        '
        'comboMode
        '
        Me.comboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboMode.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.comboMode.Items.AddRange(New Object() {"Add to Templates", "Edit", "Fill", "Paint", "Toggle"})
        Me.comboMode.Name = "comboMode"
        Me.comboMode.Size = New System.Drawing.Size(100, 25)
        Me.comboMode.Sorted = True
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripLabel1.Text = "Zoom"
        '
        'comboZoom
        '
        Me.comboZoom.AutoSize = False
        Me.comboZoom.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.comboZoom.Items.AddRange(New Object() {"0.25", "0.50", "0.75", "1.00", "1.25", "1.50", "2.00", "3.00", "4.00"})
        Me.comboZoom.Name = "comboZoom"
        Me.comboZoom.Size = New System.Drawing.Size(75, 23)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripLabel2.Text = "Start UPC at:"
        '
        'striptUpcStart
        '
        Me.striptUpcStart.BackColor = System.Drawing.SystemColors.Window
        Me.striptUpcStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.striptUpcStart.Name = "striptUpcStart"
        Me.striptUpcStart.Size = New System.Drawing.Size(100, 25)
        ' Mono lays the item out at its text box's preferred size, the width of the text typed.
        Me.striptUpcStart.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        Me.striptUpcStart.TextBox.MaximumSize = New System.Drawing.Size(100, 0)
        '
        'stripAutoUPC
        '
        Me.stripAutoUPC.BackgroundImage = CType(resources.GetObject("stripAutoUPC.BackgroundImage"), System.Drawing.Image)
        Me.stripAutoUPC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.stripAutoUPC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.stripAutoUPC.Image = CType(resources.GetObject("stripAutoUPC.Image"), System.Drawing.Image)
        Me.stripAutoUPC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.stripAutoUPC.Name = "stripAutoUPC"
        Me.stripAutoUPC.Size = New System.Drawing.Size(63, 22)
        Me.stripAutoUPC.Text = "Auto UPC"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'TimerWeb
        '
        Me.TimerWeb.Interval = 1000
        '
        'panelMain
        '
        Me.panelMain.Controls.Add(Me.panelWorkArea)
        Me.panelMain.Controls.Add(Me.panelMenu)
        Me.panelMain.Controls.Add(Me.panelLeft)
        Me.panelMain.Location = New System.Drawing.Point(12, 36)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(520, 422)
        Me.panelMain.TabIndex = 7
        '
        'panelWorkArea
        '
        Me.panelWorkArea.Controls.Add(Me.flowPicPage)
        Me.panelWorkArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelWorkArea.Location = New System.Drawing.Point(150, 36)
        Me.panelWorkArea.Name = "panelWorkArea"
        Me.panelWorkArea.Padding = New System.Windows.Forms.Padding(5)
        Me.panelWorkArea.Size = New System.Drawing.Size(370, 386)
        Me.panelWorkArea.TabIndex = 5
        '
        'panelMenu
        '
        Me.panelMenu.Controls.Add(Me.stripPicPage)
        Me.panelMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelMenu.Location = New System.Drawing.Point(150, 0)
        Me.panelMenu.Name = "panelMenu"
        Me.panelMenu.Size = New System.Drawing.Size(370, 36)
        Me.panelMenu.TabIndex = 4
        '
        'panelLeft
        '
        Me.panelLeft.Controls.Add(Me.panelFlowLabelTemplates)
        Me.panelLeft.Controls.Add(Me.panelLabelTemplates)
        Me.panelLeft.Controls.Add(Me.flowDocumentTemplates)
        Me.panelLeft.Controls.Add(Me.panelLeftPageTemplate)
        Me.panelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelLeft.Location = New System.Drawing.Point(0, 0)
        Me.panelLeft.Name = "panelLeft"
        Me.panelLeft.Size = New System.Drawing.Size(150, 422)
        Me.panelLeft.TabIndex = 0
        '
        'panelFlowLabelTemplates
        '
        Me.panelFlowLabelTemplates.Controls.Add(Me.flowLabelTemplates)
        Me.panelFlowLabelTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelFlowLabelTemplates.Location = New System.Drawing.Point(0, 66)
        Me.panelFlowLabelTemplates.Name = "panelFlowLabelTemplates"
        Me.panelFlowLabelTemplates.Padding = New System.Windows.Forms.Padding(5)
        Me.panelFlowLabelTemplates.Size = New System.Drawing.Size(150, 285)
        Me.panelFlowLabelTemplates.TabIndex = 2
        '
        'panelLabelTemplates
        '
        Me.panelLabelTemplates.AutoSize = True
        Me.panelLabelTemplates.Controls.Add(Me.bLabelsSetup)
        Me.panelLabelTemplates.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelLabelTemplates.Location = New System.Drawing.Point(0, 0)
        Me.panelLabelTemplates.Name = "panelLabelTemplates"
        Me.panelLabelTemplates.Size = New System.Drawing.Size(150, 66)
        Me.panelLabelTemplates.TabIndex = 1
        '
        'panelLeftPageTemplate
        '
        Me.panelLeftPageTemplate.Controls.Add(Me.bPagesSetup)
        Me.panelLeftPageTemplate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelLeftPageTemplate.Location = New System.Drawing.Point(0, 351)
        Me.panelLeftPageTemplate.Name = "panelLeftPageTemplate"
        Me.panelLeftPageTemplate.Size = New System.Drawing.Size(150, 71)
        Me.panelLeftPageTemplate.TabIndex = 0
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 690)
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Power Label Maker 2"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.flowPicPage.ResumeLayout(False)
        CType(Me.picPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flowLabelTemplates.ResumeLayout(False)
        Me.flowLabelTemplates.PerformLayout()
        CType(Me.picLabelTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flowDocumentTemplates.ResumeLayout(False)
        Me.stripPicPage.ResumeLayout(False)
        Me.stripPicPage.PerformLayout()
        Me.panelMain.ResumeLayout(False)
        Me.panelWorkArea.ResumeLayout(False)
        Me.panelMenu.ResumeLayout(False)
        Me.panelMenu.PerformLayout()
        Me.panelLeft.ResumeLayout(False)
        Me.panelLeft.PerformLayout()
        Me.panelFlowLabelTemplates.ResumeLayout(False)
        Me.panelLabelTemplates.ResumeLayout(False)
        Me.panelLeftPageTemplate.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mShowUPCCRC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mShowUPCLeading As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mInfoCheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents flowPicPage As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents picPage As System.Windows.Forms.PictureBox
    Friend WithEvents mNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents flowLabelTemplates As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flowDocumentTemplates As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents bPageTemplate As System.Windows.Forms.Button
    Friend WithEvents stripPicPage As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comboZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents stripAutoUPC As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents striptUpcStart As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents bLabelsSetup As System.Windows.Forms.Button
    Friend WithEvents bPagesSetup As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents picLabelTemplate As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comboMode As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picDot As System.Windows.Forms.PictureBox
    Friend WithEvents mInfoHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerWeb As System.Windows.Forms.Timer
    Friend WithEvents mSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mExportTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mImportTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelMain As System.Windows.Forms.Panel
    Friend WithEvents panelLeft As System.Windows.Forms.Panel
    Friend WithEvents panelFlowLabelTemplates As System.Windows.Forms.Panel
    Friend WithEvents panelLabelTemplates As System.Windows.Forms.Panel
    Friend WithEvents panelLeftPageTemplate As System.Windows.Forms.Panel
    Friend WithEvents panelWorkArea As System.Windows.Forms.Panel
    Friend WithEvents panelMenu As System.Windows.Forms.Panel

End Class
