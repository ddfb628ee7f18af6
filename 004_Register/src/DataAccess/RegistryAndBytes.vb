Imports Microsoft.Win32

Namespace DataAccess
Module RegistryAndBytes
    Public Enum RegistryDirection
        Read
        Write
    End Enum

    ''' <summary>
    ''' Reads every value under the registry key into the table, or writes every entry of the table
    ''' that is not Nothing as a value under the key (creating it).
    ''' </summary>
    Public Sub TransferValues(ByVal Values As Hashtable, ByVal Hive As RegistryHive, ByVal Key As String, ByVal Mode As RegistryDirection)
        Using BaseKey As RegistryKey = RegistryKey.OpenBaseKey(Hive, RegistryView.Default)
            If Mode = RegistryDirection.Write Then
                Using SubKey As RegistryKey = BaseKey.CreateSubKey(Key)
                    For Each Name In Values.Keys
                        If Values(Name) IsNot Nothing Then SubKey.SetValue(Name, Values(Name))
                    Next
                End Using
            Else
                Using SubKey As RegistryKey = BaseKey.OpenSubKey(Key)
                    If SubKey Is Nothing Then Return
                    For Each Name In SubKey.GetValueNames()
                        Values(Name) = SubKey.GetValue(Name)
                    Next
                End Using
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The low ByteCount bytes of Value, most significant first when BigEndian is True.
    ''' </summary>
    Public Function ToBytes(ByVal Value As UInt64, ByVal ByteCount As Integer, ByVal BigEndian As Boolean) As Byte()
        Dim Result(ByteCount - 1) As Byte
        For i = 0 To ByteCount - 1
            Result(If(BigEndian, ByteCount - 1 - i, i)) = CByte((Value >> (8 * i)) And &HFFUL)
        Next
        Return Result
    End Function
End Module
End Namespace
