' Computes the 32-bit FNV-1a hash of a string's UTF-16 code units.
Namespace DataAccess
 Friend NotInheritable Class FnvHasher

  Friend Shared Function ComputeHash(ByVal text As String) As UInteger
   Dim hash As UInteger = 2166136261UI
   If text IsNot Nothing Then
    For i As Integer = 0 To text.Length - 1
     ' Multiplying as ULong, then masking, keeps the product within UInteger.
     hash = CUInt(((CULng(AscW(text(i))) Xor hash) * 16777619UL) And &HFFFFFFFFUL)
    Next
   End If
   Return hash
  End Function

 End Class
End Namespace
