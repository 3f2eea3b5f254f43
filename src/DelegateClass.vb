''' <summary>
''' Exposes a set of form and control operations as ready-made delegate instances, each public field
''' bound at construction to one private method of this class. Callers invoke the fields to show a
''' form, show it modally or close it, to add strings to a list control and optionally select the
''' last one, or to set and read object properties through ModGeneral.General. The delegate types
''' declared at the end give each field its signature.
''' </summary>
Public Class DelegateClass

    ''' <summary>
    ''' Field initialisers run for each new instance, so every DelegateClass carries its own
    ''' delegates bound to its own private methods.
    ''' </summary>
    Public ObjDelegate_ShowForm As Delegate_ShowForm = AddressOf ShowForm
    Public ObjDelegate_ShowFormWithParent As Delegate_ShowFormWithParent = AddressOf ShowFormWithParent
    Public ObjDelegate_ShowDialog As Delegate_ShowDialog = AddressOf ShowDialog
    Public ObjDelegate_CloseForm As Delegate_CloseForm = AddressOf CloseForm
    Public ObjDelegate_UpdateObject As Delegate_UpdateObject = AddressOf UpdateObjectDelegate
    Public ObjDelegate_ListItemsAddString As Delegate_ListItemsAddString = AddressOf ListItemsAddString
    Public ObjDelegate_ListItemsAddList As Delegate_ListItemsAddList = AddressOf ListItemsAddList
    Public ObjDelegate_GetPropertyValue As Delegate_GetPropertyValue = AddressOf GetPropertyValue

    Private Sub ShowForm(ByRef TempForm As Form)
        TempForm.Show()
    End Sub

    Private Sub ShowFormWithParent(ByRef TempForm As Form, ByRef TempParentForm As Form)
        ' A Nothing parent falls back to a plain Show with no owner.
        If IsNothing(TempParentForm) = True Then
            TempForm.Show()
        Else
            TempForm.Show(TempParentForm)
        End If
    End Sub

    Private Sub ShowDialog(ByRef TempForm As Form)
        TempForm.ShowDialog()
    End Sub

    Private Sub CloseForm(ByRef TempForm As Form)
        ' Closing Nothing is ignored rather than raising an error.
        If IsNothing(TempForm) = False Then
            TempForm.Close()
        End If
    End Sub

    Private Sub UpdateObjectDelegate(ByRef TempObject As Object, ByVal TempProperty As String, ByVal TempValue As Object)
        ModGeneral.General.SetPropertyValue(TempObject, TempProperty, TempValue)
    End Sub


    ''' <summary>
    ''' TempList is Object, so Items.Add and SelectedIndex are resolved by late binding at run time.
    ''' Any object that exposes them works, and one that does not raises MissingMemberException.
    ''' </summary>
    Private Sub ListItemsAddString(ByRef TempList As Object, ByRef TempItem As String, ByVal TempRepositionToLastItem As Boolean)
        TempList.Items.Add(TempItem)
        If TempRepositionToLastItem = True Then
            ' After the add, Count is at least 1, so the index is never negative; adding to a list
            ' of 3 items selects index 3.
            TempList.SelectedIndex = TempList.Items.Count - 1
        End If
    End Sub

    Private Sub ListItemsAddList(ByRef TempList As Object, ByRef TempItems As List(Of String), ByVal TempRepositionToLastItem As Boolean)
        For Each Item As String In TempItems
            TempList.Items.Add(Item)
        Next
        ' Adding 2 items to 3 selects index 4. With an empty TempItems and an empty list, Count -
        ' 1 is -1, which on a ListBox or ComboBox clears the selection.
        If TempRepositionToLastItem = True Then
            TempList.SelectedIndex = TempList.Items.Count - 1
        End If
    End Sub

    Private Function GetPropertyValue(ByRef TempObject As Object, ByVal TempPropertyName As String)
        ' Both further arguments are passed as False, and the result comes back as Object to match
        ' Delegate_GetPropertyValue.
        Return (ModGeneral.General.GetPropertyValue(TempObject, TempPropertyName, False, False))
    End Function

    Public Enum eObjectProperty
        Text = 1
        Enabled = 2
        SelectedItem = 3
    End Enum

    ''' <summary>
    ''' The ByRef parameters let a target reassign the caller's variable, but none of the private
    ''' methods here do so.
    ''' </summary>
    Public Delegate Sub Delegate_ShowForm(ByRef TempForm As Form)
    Public Delegate Sub Delegate_ShowFormWithParent(ByRef TempForm As Form, ByRef TempParentForm As Form)
    Public Delegate Sub Delegate_ShowDialog(ByRef TempForm As Form)
    Public Delegate Sub Delegate_CloseForm(ByRef TempForm As Form)
    Public Delegate Sub Delegate_UpdateObject(ByRef TempObject As Object, ByVal TempProperty As String, ByVal TempValue As Object)
    Public Delegate Sub Delegate_ListItemsAddString(ByRef TempList As Object, ByRef TempItem As String, ByVal TempRepositionToLastItem As Boolean)
    Public Delegate Sub Delegate_ListItemsAddList(ByRef TempList As Object, ByRef TempItems As List(Of String), ByVal TempRepositionToLastItem As Boolean)
    Public Delegate Function Delegate_GetPropertyValue(ByRef TempObject As Object, ByVal TempPropertyName As String) As Object


End Class
