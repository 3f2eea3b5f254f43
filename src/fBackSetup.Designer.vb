<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fBackSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If disposing AndAlso TempCurrentBack IsNot Nothing Then TempCurrentBack.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fBackSetup))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.picBackground = New System.Windows.Forms.PictureBox()
        Me.bColor1 = New System.Windows.Forms.Button()
        Me.bColor2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboAngle = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.groupBackSetup = New System.Windows.Forms.GroupBox()
        Me.bClear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picBackgroundBuffer = New System.Windows.Forms.PictureBox()
        Me.bLoadPicture = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tAlpha2 = New System.Windows.Forms.TextBox()
        Me.tAlpha1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FlowLayoutPanel23 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.flowBackTemplates = New System.Windows.Forms.FlowLayoutPanel()
        Me.picBackTemplate = New System.Windows.Forms.PictureBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAddBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDeleteBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBackSetup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picBackgroundBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel23.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.flowBackTemplates.SuspendLayout()
        CType(Me.picBackTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(707, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(170, 33)
        Me.TableLayoutPanel1.TabIndex = 0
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
        'HScrollBar1
        '
        Me.HScrollBar1.Location = New System.Drawing.Point(7, 235)
        Me.HScrollBar1.Maximum = 368
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(149, 20)
        Me.HScrollBar1.TabIndex = 22
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FlowLayoutPanel1.Controls.Add(Me.picBackground)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(498, 478)
        Me.FlowLayoutPanel1.TabIndex = 21
        '
        'picBackground
        '
        Me.picBackground.BackColor = System.Drawing.Color.White
        Me.picBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBackground.Location = New System.Drawing.Point(6, 6)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(443, 243)
        Me.picBackground.TabIndex = 17
        Me.picBackground.TabStop = False
        Me.picBackground.Visible = False
        '
        'bColor1
        '
        Me.bColor1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bColor1.BackgroundImage = CType(resources.GetObject("bColor1.BackgroundImage"), System.Drawing.Image)
        Me.bColor1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bColor1.Image = CType(resources.GetObject("bColor1.Image"), System.Drawing.Image)
        Me.bColor1.Location = New System.Drawing.Point(7, 22)
        Me.bColor1.Name = "bColor1"
        Me.bColor1.Size = New System.Drawing.Size(164, 52)
        Me.bColor1.TabIndex = 23
        Me.bColor1.Text = "  Color 1"
        Me.bColor1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bColor1.UseVisualStyleBackColor = True
        '
        'bColor2
        '
        Me.bColor2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bColor2.BackgroundImage = CType(resources.GetObject("bColor2.BackgroundImage"), System.Drawing.Image)
        Me.bColor2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bColor2.Image = CType(resources.GetObject("bColor2.Image"), System.Drawing.Image)
        Me.bColor2.Location = New System.Drawing.Point(7, 81)
        Me.bColor2.Name = "bColor2"
        Me.bColor2.Size = New System.Drawing.Size(164, 52)
        Me.bColor2.TabIndex = 24
        Me.bColor2.Text = "  Color 2"
        Me.bColor2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bColor2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 211)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Angle"
        '
        'comboAngle
        '
        Me.comboAngle.FormattingEnabled = True
        Me.comboAngle.Items.AddRange(New Object() {"0", "45", "90", "180", "270"})
        Me.comboAngle.Location = New System.Drawing.Point(54, 208)
        Me.comboAngle.Name = "comboAngle"
        Me.comboAngle.Size = New System.Drawing.Size(102, 23)
        Me.comboAngle.TabIndex = 26
        Me.comboAngle.Text = "0"
        '
        'groupBackSetup
        '
        Me.groupBackSetup.Controls.Add(Me.bClear)
        Me.groupBackSetup.Controls.Add(Me.GroupBox2)
        Me.groupBackSetup.Controls.Add(Me.picBackgroundBuffer)
        Me.groupBackSetup.Controls.Add(Me.bLoadPicture)
        Me.groupBackSetup.Controls.Add(Me.Label5)
        Me.groupBackSetup.Controls.Add(Me.Label4)
        Me.groupBackSetup.Controls.Add(Me.tAlpha2)
        Me.groupBackSetup.Controls.Add(Me.tAlpha1)
        Me.groupBackSetup.Controls.Add(Me.Label3)
        Me.groupBackSetup.Controls.Add(Me.Label2)
        Me.groupBackSetup.Controls.Add(Me.bColor1)
        Me.groupBackSetup.Controls.Add(Me.comboAngle)
        Me.groupBackSetup.Controls.Add(Me.HScrollBar1)
        Me.groupBackSetup.Controls.Add(Me.Label1)
        Me.groupBackSetup.Controls.Add(Me.bColor2)
        Me.groupBackSetup.Dock = System.Windows.Forms.DockStyle.Right
        Me.groupBackSetup.Enabled = False
        Me.groupBackSetup.Location = New System.Drawing.Point(178, 3)
        Me.groupBackSetup.Name = "groupBackSetup"
        Me.groupBackSetup.Size = New System.Drawing.Size(185, 478)
        Me.groupBackSetup.TabIndex = 27
        Me.groupBackSetup.TabStop = False
        Me.groupBackSetup.Text = "Settings"
        '
        'bClear
        '
        Me.bClear.BackgroundImage = CType(resources.GetObject("bClear.BackgroundImage"), System.Drawing.Image)
        Me.bClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bClear.Location = New System.Drawing.Point(124, 271)
        Me.bClear.Name = "bClear"
        Me.bClear.Size = New System.Drawing.Size(52, 28)
        Me.bClear.TabIndex = 32
        Me.bClear.Text = "Clear"
        Me.bClear.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 305)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(169, 151)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tips"
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(5, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 129)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "To display a single background color, use the same color for 'Color 1' and 'Color " & _
            "2'." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To see a pic" & _
            "ture with a gradient, set a gradient color transparency."
        '
        'picBackgroundBuffer
        '
        Me.picBackgroundBuffer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picBackgroundBuffer.Location = New System.Drawing.Point(147, 45)
        Me.picBackgroundBuffer.Name = "picBackgroundBuffer"
        Me.picBackgroundBuffer.Size = New System.Drawing.Size(29, 30)
        Me.picBackgroundBuffer.TabIndex = 29
        Me.picBackgroundBuffer.TabStop = False
        Me.picBackgroundBuffer.Visible = False
        '
        'bLoadPicture
        '
        Me.bLoadPicture.BackgroundImage = CType(resources.GetObject("bLoadPicture.BackgroundImage"), System.Drawing.Image)
        Me.bLoadPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bLoadPicture.Location = New System.Drawing.Point(7, 271)
        Me.bLoadPicture.Name = "bLoadPicture"
        Me.bLoadPicture.Size = New System.Drawing.Size(111, 28)
        Me.bLoadPicture.TabIndex = 29
        Me.bLoadPicture.Text = "Load Picture File"
        Me.bLoadPicture.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(157, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 15)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(157, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 15)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "%"
        '
        'tAlpha2
        '
        Me.tAlpha2.Location = New System.Drawing.Point(108, 178)
        Me.tAlpha2.Name = "tAlpha2"
        Me.tAlpha2.Size = New System.Drawing.Size(41, 21)
        Me.tAlpha2.TabIndex = 31
        Me.tAlpha2.Text = "0"
        Me.tAlpha2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tAlpha1
        '
        Me.tAlpha1.Location = New System.Drawing.Point(108, 148)
        Me.tAlpha1.Name = "tAlpha1"
        Me.tAlpha1.Size = New System.Drawing.Size(41, 21)
        Me.tAlpha1.TabIndex = 30
        Me.tAlpha1.Text = "0"
        Me.tAlpha1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Transparency 2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 15)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Transparency 1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        Me.OpenFileDialog1.Title = "Load Background Picture File"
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
        Me.FlowLayoutPanel23.Size = New System.Drawing.Size(56, 478)
        Me.FlowLayoutPanel23.TabIndex = 28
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
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.flowBackTemplates)
        Me.SplitContainer1.Panel1.Controls.Add(Me.groupBackSetup)
        Me.SplitContainer1.Panel1.Controls.Add(Me.FlowLayoutPanel23)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.SplitContainer1.Size = New System.Drawing.Size(880, 484)
        Me.SplitContainer1.SplitterDistance = 366
        Me.SplitContainer1.SplitterWidth = 10
        Me.SplitContainer1.TabIndex = 29
        '
        'flowBackTemplates
        '
        Me.flowBackTemplates.AutoScroll = True
        Me.flowBackTemplates.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.flowBackTemplates.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flowBackTemplates.Controls.Add(Me.picBackTemplate)
        Me.flowBackTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowBackTemplates.Location = New System.Drawing.Point(59, 3)
        Me.flowBackTemplates.Name = "flowBackTemplates"
        Me.flowBackTemplates.Padding = New System.Windows.Forms.Padding(2)
        Me.flowBackTemplates.Size = New System.Drawing.Size(119, 478)
        Me.flowBackTemplates.TabIndex = 29
        '
        'picBackTemplate
        '
        Me.picBackTemplate.BackColor = System.Drawing.Color.White
        Me.picBackTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBackTemplate.Location = New System.Drawing.Point(5, 5)
        Me.picBackTemplate.Name = "picBackTemplate"
        Me.picBackTemplate.Size = New System.Drawing.Size(100, 55)
        Me.picBackTemplate.TabIndex = 18
        Me.picBackTemplate.TabStop = False
        Me.picBackTemplate.Visible = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer2.Size = New System.Drawing.Size(880, 533)
        Me.SplitContainer2.SplitterDistance = 484
        Me.SplitContainer2.SplitterWidth = 10
        Me.SplitContainer2.TabIndex = 30
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackgroundToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(886, 24)
        Me.MenuStrip1.TabIndex = 31
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BackgroundToolStripMenuItem
        '
        Me.BackgroundToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAddBack, Me.mDeleteBack})
        Me.BackgroundToolStripMenuItem.Name = "BackgroundToolStripMenuItem"
        Me.BackgroundToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.BackgroundToolStripMenuItem.Text = "Texture"
        '
        'mAddBack
        '
        Me.mAddBack.Name = "mAddBack"
        Me.mAddBack.Size = New System.Drawing.Size(116, 22)
        Me.mAddBack.Text = "Add"
        '
        'mDeleteBack
        '
        Me.mDeleteBack.Name = "mDeleteBack"
        Me.mDeleteBack.Size = New System.Drawing.Size(116, 22)
        Me.mDeleteBack.Text = "Delete"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SplitContainer2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(886, 539)
        Me.Panel1.TabIndex = 32
        '
        'fBackSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(886, 563)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 590)
        Me.Name = "fBackSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PLM - Texture Templates Setup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBackSetup.ResumeLayout(False)
        Me.groupBackSetup.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.picBackgroundBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel23.ResumeLayout(False)
        Me.FlowLayoutPanel23.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.flowBackTemplates.ResumeLayout(False)
        CType(Me.picBackTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents picBackground As System.Windows.Forms.PictureBox
    Friend WithEvents bColor1 As System.Windows.Forms.Button
    Friend WithEvents bColor2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboAngle As System.Windows.Forms.ComboBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents groupBackSetup As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tAlpha2 As System.Windows.Forms.TextBox
    Friend WithEvents tAlpha1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bLoadPicture As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents picBackgroundBuffer As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel23 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents flowBackTemplates As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents BackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mAddBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDeleteBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents picBackTemplate As System.Windows.Forms.PictureBox
    Friend WithEvents bClear As System.Windows.Forms.Button
End Class
