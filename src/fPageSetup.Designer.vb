<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fPageSetup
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.PageTemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAddPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDeletePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.listTemplates = New System.Windows.Forms.ListBox()
        Me.groupGrid = New System.Windows.Forms.GroupBox()
        Me.groupMargins = New System.Windows.Forms.GroupBox()
        Me.numColumns = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.numRows = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numColumnSpacing = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numRowSpacing = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numMarginLeft = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numMarginTop = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numMarginRight = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.numMarginBottom = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bPrinterSetup = New System.Windows.Forms.Button()
        Me.bCalibration = New System.Windows.Forms.Button()
        Me.picPreview = New System.Windows.Forms.PictureBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.numColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numColumnSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numRowSpacing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMarginLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMarginTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMarginRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMarginBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.groupGrid.SuspendLayout()
        Me.groupMargins.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PageTemplatesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(644, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'PageTemplatesToolStripMenuItem
        '
        Me.PageTemplatesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAddPage, Me.mDeletePage})
        Me.PageTemplatesToolStripMenuItem.Name = "PageTemplatesToolStripMenuItem"
        Me.PageTemplatesToolStripMenuItem.Text = "Page templates"
        '
        'mAddPage
        '
        Me.mAddPage.Name = "mAddPage"
        Me.mAddPage.Text = "Add page template"
        '
        'mDeletePage
        '
        Me.mDeletePage.Name = "mDeletePage"
        Me.mDeletePage.Text = "Delete page template"
        '
        'listTemplates
        '
        Me.listTemplates.Location = New System.Drawing.Point(12, 32)
        Me.listTemplates.Name = "listTemplates"
        Me.listTemplates.Size = New System.Drawing.Size(180, 290)
        Me.listTemplates.TabIndex = 1
        '
        'groupGrid
        '
        Me.groupGrid.Controls.Add(Me.numColumns)
        Me.groupGrid.Controls.Add(Me.numRows)
        Me.groupGrid.Controls.Add(Me.numColumnSpacing)
        Me.groupGrid.Controls.Add(Me.numRowSpacing)
        Me.groupGrid.Controls.Add(Me.Label1)
        Me.groupGrid.Controls.Add(Me.Label2)
        Me.groupGrid.Controls.Add(Me.Label3)
        Me.groupGrid.Controls.Add(Me.Label4)
        Me.groupGrid.Location = New System.Drawing.Point(200, 27)
        Me.groupGrid.Name = "groupGrid"
        Me.groupGrid.Size = New System.Drawing.Size(200, 130)
        Me.groupGrid.TabIndex = 2
        Me.groupGrid.TabStop = False
        Me.groupGrid.Text = "Grid (spacing in 1/100 inch)"
        '
        'groupMargins
        '
        Me.groupMargins.Controls.Add(Me.numMarginLeft)
        Me.groupMargins.Controls.Add(Me.numMarginTop)
        Me.groupMargins.Controls.Add(Me.numMarginRight)
        Me.groupMargins.Controls.Add(Me.numMarginBottom)
        Me.groupMargins.Controls.Add(Me.Label5)
        Me.groupMargins.Controls.Add(Me.Label6)
        Me.groupMargins.Controls.Add(Me.Label7)
        Me.groupMargins.Controls.Add(Me.Label8)
        Me.groupMargins.Location = New System.Drawing.Point(200, 163)
        Me.groupMargins.Name = "groupMargins"
        Me.groupMargins.Size = New System.Drawing.Size(200, 130)
        Me.groupMargins.TabIndex = 3
        Me.groupMargins.TabStop = False
        Me.groupMargins.Text = "Margins (1/100 inch)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Columns"
        '
        'numColumns
        '
        Me.numColumns.Location = New System.Drawing.Point(110, 20)
        Me.numColumns.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numColumns.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numColumns.Name = "numColumns"
        Me.numColumns.Size = New System.Drawing.Size(80, 20)
        Me.numColumns.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Rows"
        '
        'numRows
        '
        Me.numRows.Location = New System.Drawing.Point(110, 46)
        Me.numRows.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRows.Name = "numRows"
        Me.numRows.Size = New System.Drawing.Size(80, 20)
        Me.numRows.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Column spacing"
        '
        'numColumnSpacing
        '
        Me.numColumnSpacing.DecimalPlaces = 1
        Me.numColumnSpacing.Location = New System.Drawing.Point(110, 72)
        Me.numColumnSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numColumnSpacing.Name = "numColumnSpacing"
        Me.numColumnSpacing.Size = New System.Drawing.Size(80, 20)
        Me.numColumnSpacing.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Row spacing"
        '
        'numRowSpacing
        '
        Me.numRowSpacing.DecimalPlaces = 1
        Me.numRowSpacing.Location = New System.Drawing.Point(110, 98)
        Me.numRowSpacing.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numRowSpacing.Name = "numRowSpacing"
        Me.numRowSpacing.Size = New System.Drawing.Size(80, 20)
        Me.numRowSpacing.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Left"
        '
        'numMarginLeft
        '
        Me.numMarginLeft.Location = New System.Drawing.Point(110, 20)
        Me.numMarginLeft.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numMarginLeft.Name = "numMarginLeft"
        Me.numMarginLeft.Size = New System.Drawing.Size(80, 20)
        Me.numMarginLeft.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Top"
        '
        'numMarginTop
        '
        Me.numMarginTop.Location = New System.Drawing.Point(110, 46)
        Me.numMarginTop.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numMarginTop.Name = "numMarginTop"
        Me.numMarginTop.Size = New System.Drawing.Size(80, 20)
        Me.numMarginTop.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Right"
        '
        'numMarginRight
        '
        Me.numMarginRight.Location = New System.Drawing.Point(110, 72)
        Me.numMarginRight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numMarginRight.Name = "numMarginRight"
        Me.numMarginRight.Size = New System.Drawing.Size(80, 20)
        Me.numMarginRight.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Bottom"
        '
        'numMarginBottom
        '
        Me.numMarginBottom.Location = New System.Drawing.Point(110, 98)
        Me.numMarginBottom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numMarginBottom.Name = "numMarginBottom"
        Me.numMarginBottom.Size = New System.Drawing.Size(80, 20)
        Me.numMarginBottom.TabIndex = 3
        '
        'bPrinterSetup
        '
        Me.bPrinterSetup.Location = New System.Drawing.Point(200, 299)
        Me.bPrinterSetup.Name = "bPrinterSetup"
        Me.bPrinterSetup.Size = New System.Drawing.Size(200, 23)
        Me.bPrinterSetup.TabIndex = 4
        Me.bPrinterSetup.Text = "Printer setup..."
        Me.bPrinterSetup.UseVisualStyleBackColor = True
        '
        'bCalibration
        '
        Me.bCalibration.Location = New System.Drawing.Point(200, 328)
        Me.bCalibration.Name = "bCalibration"
        Me.bCalibration.Size = New System.Drawing.Size(200, 23)
        Me.bCalibration.TabIndex = 5
        Me.bCalibration.Text = "Print calibration sheet"
        Me.bCalibration.UseVisualStyleBackColor = True
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreview.Location = New System.Drawing.Point(410, 32)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(222, 290)
        Me.picPreview.TabIndex = 6
        Me.picPreview.TabStop = False
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(492, 357)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 7
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(565, 357)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 8
        Me.Cancel_Button.Text = "Cancel"
        '
        'fPageSetup
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(644, 392)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.picPreview)
        Me.Controls.Add(Me.bCalibration)
        Me.Controls.Add(Me.bPrinterSetup)
        Me.Controls.Add(Me.groupMargins)
        Me.Controls.Add(Me.groupGrid)
        Me.Controls.Add(Me.listTemplates)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fPageSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PLM - Page Template Setup"
        CType(Me.numColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numColumnSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numRowSpacing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMarginLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMarginTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMarginRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMarginBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.groupGrid.ResumeLayout(False)
        Me.groupGrid.PerformLayout()
        Me.groupMargins.ResumeLayout(False)
        Me.groupMargins.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PageTemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mAddPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDeletePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents listTemplates As System.Windows.Forms.ListBox
    Friend WithEvents groupGrid As System.Windows.Forms.GroupBox
    Friend WithEvents groupMargins As System.Windows.Forms.GroupBox
    Friend WithEvents numColumns As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numColumnSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numRowSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numMarginLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numMarginTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents numMarginRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents numMarginBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents bPrinterSetup As System.Windows.Forms.Button
    Friend WithEvents bCalibration As System.Windows.Forms.Button
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
