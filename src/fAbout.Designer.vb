<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAbout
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
        Me.lAbout = New System.Windows.Forms.Label()
        Me.bClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lAbout
        '
        Me.lAbout.Location = New System.Drawing.Point(12, 9)
        Me.lAbout.Name = "lAbout"
        Me.lAbout.Size = New System.Drawing.Size(269, 60)
        Me.lAbout.TabIndex = 0
        '
        'bClose
        '
        Me.bClose.Location = New System.Drawing.Point(208, 72)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(73, 28)
        Me.bClose.TabIndex = 1
        Me.bClose.Text = "OK"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'fAbout
        '
        Me.AcceptButton = Me.bClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(293, 111)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.lAbout)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lAbout As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
End Class
