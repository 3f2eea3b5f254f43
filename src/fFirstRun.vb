''' <summary>
''' Closes the form when its close button is clicked; nothing more happens.
''' </summary>
Public Class fFirstRun

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub
End Class
