''' <summary>
''' Asks the width and height of a new label. Only their ratio is used, so any unit will do.
''' </summary>
Public Class fAddLabel

    ''' <summary>
    ''' Read from the boxes' text: Mono drops the first edit after the dialog is shown again, so
    ''' Value can lag behind what the boxes show.
    ''' </summary>
    Public ReadOnly Property LabelSize() As SizeF
        Get
            Return New SizeF(Val(numWidth.Text), Val(numHeight.Text))
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
