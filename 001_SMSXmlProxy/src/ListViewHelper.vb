Imports System.Runtime.InteropServices

Module ListViewHelper

    Private Const LVM_FINDITEM = &H1000 + 13

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure LVFINDINFO
        Public flags As Integer
        Public psz As String
        Public lParam As Integer
        Public pt As Point
        Public vkDirection As Integer
    End Structure

    ''' <summary>
    ''' The ANSI alias means psz is marshalled as an ANSI string. The result is the found item
    ''' index, or -1 when nothing matches.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As LVFINDINFO) As Integer

    Public Function FindListViewItem(ByVal hwnd As IntPtr, ByVal item As String) As Integer
        Dim findInfo As LVFINDINFO

        findInfo.flags = 2
        findInfo.psz = item
        findInfo.lParam = 0
        findInfo.pt.X = 0
        findInfo.pt.Y = 0
        findInfo.vkDirection = 0

        ' A start index of -1 makes the search begin at the first item rather than after a given
        ' one.
        Return SendMessage(hwnd, LVM_FINDITEM, -1, findInfo)

    End Function

    ''' <summary>
    ''' Finds item based on wildcard
    ''' </summary>
    ''' <param name="lv">listview to search</param>
    ''' <param name="start">start index</param>
    ''' <param name="col">subitem column to search</param>
    ''' <param name="find">text to find, use asterisks for wildcards. *test* finds items containing test in subitem text</param>
    ''' <returns>found index or -1 if not found</returns>
    Public Function FindListViewSubItemLike(ByRef lv As ListView, ByVal start As Integer, ByVal col As Integer, ByVal find As String) As Integer
        ' A start at or past the item count returns -1 at once. A negative start throws.
        For j As Integer = start To lv.Items.Count - 1
            If col = 0 Then
                If lv.Items(j).Text Like find Then
                    Return j
                End If
            Else
                ' Every scanned item must have a subitem at col, or SubItems(col) throws.
                If lv.Items(j).SubItems(col).Text Like find Then
                    Return j
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Finds item based on wildcard
    ''' </summary>
    ''' <param name="lv">listview to search</param>
    ''' <param name="start">start index</param>
    ''' <param name="find">text to find, use asterisks for wildcards. *test* finds items containing test in the tag</param>
    ''' <returns>found index or -1 if not found</returns>
    Public Function FindListViewTagLike(ByRef lv As ListView, ByVal start As Integer, ByVal find As String) As Integer
        For j As Integer = start To lv.Items.Count - 1
            ' Tag is an Object, so Like compares it late-bound in its string form.
            If lv.Items(j).Tag Like find Then
                Return j
            End If
        Next
        Return -1
    End Function

End Module
