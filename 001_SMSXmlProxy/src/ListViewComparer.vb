''' <summary>
''' Sorts ListView items by the text of one column. Both texts are compared as numbers when both are
''' numeric, as dates when both are dates, and as plain strings otherwise. The column and direction
''' are fixed when the comparer is built, and descending order swaps the operands.
''' </summary>
Class ListViewComparer
    Implements System.Collections.IComparer

    Private m_ColumnNumber As Integer
    Private m_SortOrder As System.Windows.Forms.SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As System.Windows.Forms.SortOrder)

        m_ColumnNumber = column_number
        m_SortOrder = sort_order

    End Sub


    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim item_x As ListViewItem = CType(x, ListViewItem)
        Dim item_y As ListViewItem = CType(y, ListViewItem)

        ' Get the sub-item values.
        Dim string_x As String
        ' A row with fewer subitems than the column index counts as empty text, so short rows sort
        ' as blanks instead of throwing.
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If

        Dim string_y As String
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If

        If m_SortOrder = SortOrder.Ascending Then
            ' The numeric test comes first, so "10" and "9" order as 9 then 10, where string
            ' comparison would put "10" first.
            If IsNumeric(string_x) And IsNumeric(string_y) Then
                Return CDbl(string_x).CompareTo(CDbl(string_y))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                Return Date.Parse(string_x).CompareTo(Date.Parse(string_y))
            Else
                Return String.Compare(string_x, string_y)
            End If
        Else
            If IsNumeric(string_x) And IsNumeric(string_y) Then
                Return CDbl(string_y).CompareTo(CDbl(string_x))
            ElseIf IsDate(string_x) And IsDate(string_y) Then
                Return Date.Parse(string_y).CompareTo(Date.Parse(string_x))
            Else
                Return String.Compare(string_y, string_x)
            End If
        End If

    End Function

End Class
