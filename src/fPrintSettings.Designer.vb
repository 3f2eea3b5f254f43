<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fPrintSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fPrintSettings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboPrinters = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.comboPageFormats = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.comboResolutions = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel23 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.comboSources = New System.Windows.Forms.ComboBox()
        Me.checkColor = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radioHorizontal = New System.Windows.Forms.RadioButton()
        Me.radioVertical = New System.Windows.Forms.RadioButton()
        Me.groupSettings = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tInfos = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.FlowLayoutPanel23.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.groupSettings.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Printer"
        '
        'comboPrinters
        '
        Me.comboPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPrinters.FormattingEnabled = True
        Me.comboPrinters.Location = New System.Drawing.Point(138, 3)
        Me.comboPrinters.MaxDropDownItems = 20
        Me.comboPrinters.Name = "comboPrinters"
        Me.comboPrinters.Size = New System.Drawing.Size(331, 21)
        Me.comboPrinters.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Page Format"
        '
        'comboPageFormats
        '
        Me.comboPageFormats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPageFormats.FormattingEnabled = True
        Me.comboPageFormats.Location = New System.Drawing.Point(79, 19)
        Me.comboPageFormats.MaxDropDownItems = 20
        Me.comboPageFormats.Name = "comboPageFormats"
        Me.comboPageFormats.Size = New System.Drawing.Size(384, 21)
        Me.comboPageFormats.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Resolution"
        '
        'comboResolutions
        '
        Me.comboResolutions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboResolutions.FormattingEnabled = True
        Me.comboResolutions.Location = New System.Drawing.Point(79, 46)
        Me.comboResolutions.MaxDropDownItems = 20
        Me.comboResolutions.Name = "comboResolutions"
        Me.comboResolutions.Size = New System.Drawing.Size(146, 21)
        Me.comboResolutions.TabIndex = 5
        '
        'FlowLayoutPanel23
        '
        Me.FlowLayoutPanel23.AutoSize = True
        Me.FlowLayoutPanel23.BackgroundImage = CType(resources.GetObject("FlowLayoutPanel23.BackgroundImage"), System.Drawing.Image)
        Me.FlowLayoutPanel23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FlowLayoutPanel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FlowLayoutPanel23.Controls.Add(Me.PictureBox9)
        Me.FlowLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel23.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel23.Name = "FlowLayoutPanel23"
        Me.FlowLayoutPanel23.Size = New System.Drawing.Size(56, 369)
        Me.FlowLayoutPanel23.TabIndex = 6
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(432, 391)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Source"
        '
        'comboSources
        '
        Me.comboSources.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSources.FormattingEnabled = True
        Me.comboSources.Location = New System.Drawing.Point(79, 73)
        Me.comboSources.MaxDropDownItems = 20
        Me.comboSources.Name = "comboSources"
        Me.comboSources.Size = New System.Drawing.Size(146, 21)
        Me.comboSources.TabIndex = 9
        '
        'checkColor
        '
        Me.checkColor.AutoSize = True
        Me.checkColor.Location = New System.Drawing.Point(80, 103)
        Me.checkColor.Name = "checkColor"
        Me.checkColor.Size = New System.Drawing.Size(84, 17)
        Me.checkColor.TabIndex = 10
        Me.checkColor.Text = "Print in color"
        Me.checkColor.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radioHorizontal)
        Me.GroupBox1.Controls.Add(Me.radioVertical)
        Me.GroupBox1.Location = New System.Drawing.Point(79, 126)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 71)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Orientation"
        '
        'radioHorizontal
        '
        Me.radioHorizontal.AutoSize = True
        Me.radioHorizontal.Location = New System.Drawing.Point(6, 42)
        Me.radioHorizontal.Name = "radioHorizontal"
        Me.radioHorizontal.Size = New System.Drawing.Size(72, 17)
        Me.radioHorizontal.TabIndex = 1
        Me.radioHorizontal.TabStop = True
        Me.radioHorizontal.Text = "Horizontal"
        Me.radioHorizontal.UseVisualStyleBackColor = True
        '
        'radioVertical
        '
        Me.radioVertical.AutoSize = True
        Me.radioVertical.Location = New System.Drawing.Point(6, 19)
        Me.radioVertical.Name = "radioVertical"
        Me.radioVertical.Size = New System.Drawing.Size(60, 17)
        Me.radioVertical.TabIndex = 0
        Me.radioVertical.TabStop = True
        Me.radioVertical.Text = "Vertical"
        Me.radioVertical.UseVisualStyleBackColor = True
        '
        'groupSettings
        '
        Me.groupSettings.BackColor = System.Drawing.SystemColors.Control
        Me.groupSettings.Controls.Add(Me.Label2)
        Me.groupSettings.Controls.Add(Me.comboPageFormats)
        Me.groupSettings.Controls.Add(Me.comboResolutions)
        Me.groupSettings.Controls.Add(Me.GroupBox1)
        Me.groupSettings.Controls.Add(Me.Label3)
        Me.groupSettings.Controls.Add(Me.checkColor)
        Me.groupSettings.Controls.Add(Me.comboSources)
        Me.groupSettings.Controls.Add(Me.Label4)
        Me.groupSettings.Location = New System.Drawing.Point(6, 30)
        Me.groupSettings.Name = "groupSettings"
        Me.groupSettings.Size = New System.Drawing.Size(496, 208)
        Me.groupSettings.TabIndex = 14
        Me.groupSettings.TabStop = False
        Me.groupSettings.Text = "Settings"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tInfos)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 244)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.GroupBox2.Size = New System.Drawing.Size(496, 117)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Informations"
        '
        'tInfos
        '
        Me.tInfos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tInfos.Location = New System.Drawing.Point(6, 16)
        Me.tInfos.Multiline = True
        Me.tInfos.Name = "tInfos"
        Me.tInfos.ReadOnly = True
        Me.tInfos.Size = New System.Drawing.Size(484, 95)
        Me.tInfos.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 12)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.FlowLayoutPanel23)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.groupSettings)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.comboPrinters)
        Me.SplitContainer1.Size = New System.Drawing.Size(573, 369)
        Me.SplitContainer1.SplitterDistance = 59
        Me.SplitContainer1.TabIndex = 15
        '
        'fPrintSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 432)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fPrintSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PLM - Printer Setup"
        Me.FlowLayoutPanel23.ResumeLayout(False)
        Me.FlowLayoutPanel23.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.groupSettings.ResumeLayout(False)
        Me.groupSettings.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comboPageFormats As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboResolutions As System.Windows.Forms.ComboBox
    Friend WithEvents FlowLayoutPanel23 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comboSources As System.Windows.Forms.ComboBox
    Friend WithEvents checkColor As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radioHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents radioVertical As System.Windows.Forms.RadioButton
    Friend WithEvents groupSettings As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents tInfos As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

End Class
