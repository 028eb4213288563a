Imports System.Collections.Generic
Imports System.Web
Imports System.Security

Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

    Public Sub MoveListViewItemUp(_ListView As ListView)
        ' With nothing selected, SelectedItems(0) throws, and the empty Catch makes the call do
        ' nothing.
        Try
            'Check to see that the selected item is not the first item
            If _ListView.SelectedItems(0).Index() <> 0 Then
                Dim RefIndex As Integer
                Dim ListItem As ListViewItem
                'Assign the selected item's index
                RefIndex = _ListView.SelectedItems(0).Index
                'Assign the selected item
                ListItem = _ListView.SelectedItems(0)
                'Remove the selected item
                _ListView.Items.Remove(ListItem)
                'Insert the selected item one above
                _ListView.Items.Insert(RefIndex - 1, ListItem)
                ' Reads the index after the insert, so moving index 3 up to 2 passes 3, the
                ' original position.
                FileFormat = RotateChar(FileFormat, "left", _ListView.SelectedItems(0).Index() + 1)
            End If
        Catch
        End Try
    End Sub
    Public Sub MoveListViewItemDown(_ListView As ListView)
        Try
            'Check to see that the selected item is not the last item
            If _ListView.SelectedItems(0).Index() + 1 <> _ListView.Items.Count Then
                Dim RefIndex As Integer
                Dim ListItem As ListViewItem
                'Assign the selected item's index
                RefIndex = _ListView.SelectedItems(0).Index
                'Assign the selected item
                ListItem = _ListView.SelectedItems(0)
                'Remove the selected item
                _ListView.Items.Remove(ListItem)
                'Insert the selected item one below
                _ListView.Items.Insert(RefIndex + 1, ListItem)
                ' Reads the index after the insert, so moving index 2 down to 3 passes 2, the
                ' original position.
                FileFormat = RotateChar(FileFormat, "right", _ListView.SelectedItems(0).Index() - 1)
            End If
        Catch
        End Try
    End Sub

End Class
