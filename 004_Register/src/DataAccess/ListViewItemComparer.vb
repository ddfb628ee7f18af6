' Orders ListView items by the text of one column. Both texts are compared as numbers when both
' are numeric, otherwise as dates when both are dates, otherwise as strings. Descending order
' swaps the operands.
Namespace DataAccess
    Friend Class ListViewItemComparer
        Implements IComparer

        ''' <summary>
        ''' Zero-based index into SubItems, where 0 is the item's own text.
        ''' </summary>
        Private _iColumnToSort As Integer
        Private _oOrderOfSort As SortOrder

        Public Sub New(iColumnToSort As Integer, oOrderOfSort As SortOrder)
            _iColumnToSort = iColumnToSort
            _oOrderOfSort = oOrderOfSort
        End Sub

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

            Dim listviewX As ListViewItem
            Dim listviewY As ListViewItem

            listviewX = DirectCast(x, ListViewItem)
            listviewY = DirectCast(y, ListViewItem)

            Dim itemX, itemY As String
            ' An item lacking the column compares as da.LocalizedStrings.B().
            If listviewX.SubItems.Count <= _iColumnToSort Then itemX = da.LocalizedStrings.B() Else itemX = listviewX.SubItems(_iColumnToSort).Text
            If listviewY.SubItems.Count <= _iColumnToSort Then itemY = da.LocalizedStrings.B() Else itemY = listviewY.SubItems(_iColumnToSort).Text

            If (_oOrderOfSort = SortOrder.Ascending) Then
                ' Numbers are tried first, so "9" sorts before "10", an order that plain string
                ' comparison would reverse.
                If IsNumeric(itemX) And IsNumeric(itemY) Then Return CDbl(itemX).CompareTo(CDbl(itemY))
                If IsDate(itemX) And IsDate(itemY) Then Return Date.Parse(itemX).CompareTo(Date.Parse(itemY))
                Return String.Compare(itemX, itemY)
            Else
                If IsNumeric(itemX) And IsNumeric(itemY) Then Return CDbl(itemY).CompareTo(CDbl(itemX))
                If IsDate(itemX) And IsDate(itemY) Then Return Date.Parse(itemY).CompareTo(Date.Parse(itemX))
                Return String.Compare(itemY, itemX)
            End If

        End Function

    End Class
End Namespace
