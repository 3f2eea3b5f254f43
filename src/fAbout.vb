''' <summary>
''' About box: shows the program's name and version.
''' </summary>
Public Class fAbout

    Private Sub fAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lAbout.Text = Application.ProductName & ChrW(13) & ChrW(10) & "Version " & Application.ProductVersion
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub
End Class
