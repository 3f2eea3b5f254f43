' Lets the user enter text, typed or picked from a quick list of earlier entries, and closes with
' OK or Cancel. Load fills a reference box with character codes 1 to 255 and focuses the entry
' box; picking a list entry copies it into that box.
Imports System.Windows.Forms
Public Class fEditData

#Region "Events"


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Skips duplicates; the sorted list files new entries alphabetically. Adding can change the
        ' selection, whose handler copies the selected entry into the box, so the typed text is put
        ' back.
        Dim TempText As String = tEnterText.Text
        If Not ListBox1.Items.Contains(TempText) Then ListBox1.Items.Add(TempText)
        tEnterText.Text = TempText

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub fEditData_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim myCharacters As String = ""
        Dim intCounter As Integer = 1
        Do
            ' Each code becomes a character plus a space; the one trailing space this leaves is
            ' trimmed below.
            myCharacters &= Chr(intCounter) & " "
            intCounter += 1
        Loop Until intCounter > 255

        tCharacters.Text = RTrim(myCharacters)
        tCharacters.Select(0, 0)
        Me.Show()

        ' Focus only sticks on a visible control, so messages are pumped until Show has made the
        ' entry box visible.
        While Not tEnterText.Visible
            Application.DoEvents()
        End While

        tEnterText.Focus()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' An index of -1, as after clearing the list, leaves the typed text untouched.
        If ListBox1.SelectedIndex > -1 Then tEnterText.Text = ListBox1.SelectedItem
    End Sub

    Private Sub ClearQuickListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearQuickListToolStripMenuItem.Click
        If msgbox("Clear the quick list?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then ListBox1.Items.Clear()
    End Sub
#End Region


End Class
