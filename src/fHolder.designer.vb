<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fHolder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fHolder))
        Me.picGradientGrey = New System.Windows.Forms.PictureBox()
        Me.picGradientBlue = New System.Windows.Forms.PictureBox()
        CType(Me.picGradientGrey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGradientBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picGradientGrey
        '
        Me.picGradientGrey.Image = CType(resources.GetObject("picGradientGrey.Image"), System.Drawing.Image)
        Me.picGradientGrey.Location = New System.Drawing.Point(27, 23)
        Me.picGradientGrey.Name = "picGradientGrey"
        Me.picGradientGrey.Size = New System.Drawing.Size(100, 100)
        Me.picGradientGrey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGradientGrey.TabIndex = 0
        Me.picGradientGrey.TabStop = False
        '
        'picGradientBlue
        '
        Me.picGradientBlue.Image = CType(resources.GetObject("picGradientBlue.Image"), System.Drawing.Image)
        Me.picGradientBlue.Location = New System.Drawing.Point(133, 23)
        Me.picGradientBlue.Name = "picGradientBlue"
        Me.picGradientBlue.Size = New System.Drawing.Size(100, 100)
        Me.picGradientBlue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picGradientBlue.TabIndex = 1
        Me.picGradientBlue.TabStop = False
        '
        'fHolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.Add(Me.picGradientBlue)
        Me.Controls.Add(Me.picGradientGrey)
        Me.Name = "fHolder"
        Me.Text = "fHolder"
        CType(Me.picGradientGrey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGradientBlue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picGradientGrey As System.Windows.Forms.PictureBox
    Friend WithEvents picGradientBlue As System.Windows.Forms.PictureBox
End Class
