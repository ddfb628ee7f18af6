Namespace DataAccess
Module PayloadPacker
    ''' <summary>
    ''' Merge together multiple byte arrays
    ''' </summary>
    ''' <param name="listOfArrays"></param>
    ''' <returns></returns>
    Public Function PackRecords(ByVal listOfArrays As Byte()()) As Byte()
        Dim totalSize As Integer
        Dim HeaderSize As Integer = 26

        For Each byteItem As Byte() In listOfArrays
            totalSize += byteItem.Length - HeaderSize
        Next
        totalSize += HeaderSize
        Dim xreturn(totalSize - 1) As Byte


        Dim counter As Integer
        Dim xTracker As Integer

        For Each byteItem As Byte() In listOfArrays
            If (counter = 0) Then
                Array.Copy(byteItem, xreturn, byteItem.Length)
                xreturn(24) = listOfArrays.Length
                Array.Copy(RegistryAndBytes.ToBytes(CType(totalSize, UInt64), 2, True), 0, xreturn, 8, 2)
                xTracker += byteItem.Length
            Else
                byteItem(HeaderSize + 1) = CType(counter << 4, Byte)
                Array.Copy(byteItem, HeaderSize, xreturn, xTracker, byteItem.Length - HeaderSize)
                xTracker += byteItem.Length - HeaderSize
            End If
            counter += 1
        Next
        Return xreturn
    End Function
End Module
End Namespace
