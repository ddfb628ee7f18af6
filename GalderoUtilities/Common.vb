Imports System.Drawing
Imports System.Globalization
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Small helpers shared by the parts.
''' </summary>
Public Module Common
    Public ReadOnly CultureUS As New CultureInfo("en-US")
    Public ShortDateFormat As String = "MM/dd/yyyy"

    ''' <summary>
    ''' One value of a registry key, or DefaultValue when the key or the value is missing.
    ''' </summary>
    Public Function RegQuickRead(ByVal Hive As RegistryHive, ByVal Key As String, ByVal ValueName As String, ByVal DefaultValue As Object) As Object
        Using BaseKey As RegistryKey = RegistryKey.OpenBaseKey(Hive, RegistryView.Default)
            Using SubKey As RegistryKey = BaseKey.OpenSubKey(Key)
                If SubKey Is Nothing Then Return DefaultValue
                Return SubKey.GetValue(ValueName, DefaultValue)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Two upper-case hex digits a byte (as a T-SQL 0x literal takes them), at most MaxBytes bytes
    ''' when MaxBytes is not -1, with a space between bytes when Separate is set.
    ''' </summary>
    Public Function GetHexString(ByVal Bytes As Byte(), Optional ByVal MaxBytes As Integer = -1, Optional ByVal Separate As Boolean = False) As String
        If Bytes Is Nothing Then Return ""
        Dim Count As Integer = If(MaxBytes = -1, Bytes.Length, Math.Min(MaxBytes, Bytes.Length))
        Dim sb As New StringBuilder(Count * 3)
        For i As Integer = 0 To Count - 1
            If Separate AndAlso i > 0 Then sb.Append(" "c)
            sb.Append(Bytes(i).ToString("X2"))
        Next
        Return sb.ToString
    End Function

    Public Function CloneDictionary(Of TKey, TValue)(ByVal Source As Dictionary(Of TKey, TValue)) As Dictionary(Of TKey, TValue)
        Return New Dictionary(Of TKey, TValue)(Source)
    End Function

    Public Function ReverseString(ByVal Text As String) As String
        Dim Chars As Char() = Text.ToCharArray
        Array.Reverse(Chars)
        Return New String(Chars)
    End Function

    ''' <summary>
    ''' A Windows COLORREF (0x00BBGGRR) to a Color and back.
    ''' </summary>
    Public Function BGRToColor(ByVal BGR As Integer) As Color
        Return Color.FromArgb(BGR And &HFF, (BGR >> 8) And &HFF, (BGR >> 16) And &HFF)
    End Function

    Public Function ColorToBGR(ByVal Colour As Color) As Integer
        Return CInt(Colour.R) Or (CInt(Colour.G) << 8) Or (CInt(Colour.B) << 16)
    End Function

    Public Function ColorToBGR(ByVal ColourName As String) As Integer
        Return ColorToBGR(Color.FromName(ColourName))
    End Function

    ''' <summary>
    ''' The items, each between Quote, joined by Separator (text for a SQL IN list).
    ''' </summary>
    Public Function ListToString(ByVal Items As IEnumerable, Optional ByVal Quote As String = "", Optional ByVal Separator As String = ",") As String
        Dim sb As New StringBuilder
        For Each Item As Object In Items
            If sb.Length > 0 Then sb.Append(Separator)
            sb.Append(Quote & Convert.ToString(Item, CultureInfo.InvariantCulture) & Quote)
        Next
        Return sb.ToString
    End Function

    Public Function NiceBool(ByVal Value As Boolean) As String
        Return If(Value, "Yes", "No")
    End Function

    Public Sub QuickSleep(ByVal Milliseconds As Integer)
        Threading.Thread.Sleep(Milliseconds)
    End Sub

    Public Function GetBytesFromString(ByVal Text As String) As Byte()
        Return Encoding.ASCII.GetBytes(Text)
    End Function
End Module
