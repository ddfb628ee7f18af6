' Searches list-view items by text, by wildcard pattern on one column, or by Tag, returning the
' first matching index or -1. FindItemByText asks the native control through SendMessageA, while
' the other two loop over the managed Items.
Namespace DataAccess
    Friend Module ListViewHelpers

        Private Const LVM_FINDITEM As Integer = 4109

        'API
        Private Declare Function SendMessageA Lib "user32" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As FindInfo) As Integer

        Public Function FindItemByText(ByVal handle As IntPtr, ByVal text As String) As Integer
            Dim info As FindInfo
            info.Flags = 2
            info.Text = text
            info.Param = 0
            info.Point.X = 0
            info.Point.Y = 0
            info.Direction = 0
            Return SendMessageA(handle, LVM_FINDITEM, -1, info)
        End Function

        Public Function FindItemByLikeColumn(ByRef listView As ListView, ByVal startIndex As Integer, ByVal column As Integer, ByVal pattern As String) As Integer
            ' Scans from startIndex inclusive with the VB Like operator, so patterns such as "Ab*"
            ' match "Abc". Column 0 tests the item text; other columns index SubItems, which
            ' throws if an item has fewer subitems.
            For i As Integer = startIndex To listView.Items.Count - 1
                If column = 0 Then
                    If listView.Items(i).Text Like pattern Then Return i
                Else
                    If listView.Items(i).SubItems(column).Text Like pattern Then Return i
                End If
            Next
            Return -1
        End Function

        Public Function FindItemByTag(ByRef listView As ListView, ByVal startIndex As Integer, ByVal tag As String) As Integer
            For i As Integer = startIndex To listView.Items.Count - 1
                If listView.Items(i).Tag Like tag Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' The field order and types form the native layout sent by SendMessageA, so they must not
        ''' be reordered.
        ''' </summary>
        Public Structure FindInfo
            Public Flags As Integer
            Public Text As String
            Public Param As Integer
            Public Point As System.Drawing.Point
            Public Direction As Integer
        End Structure

    End Module
End Namespace
