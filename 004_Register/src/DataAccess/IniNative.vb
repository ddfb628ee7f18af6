Imports System.Text
Imports da

Namespace DataAccess
Module IniNative
    ''' <summary>
    ''' Read a value from an ini file
    ''' </summary>
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String,
                                                                                                          ByVal lpKeyName As String,
                                                                                                          ByVal lpDefault As String,
                                                                                                          ByVal lpReturnedString As StringBuilder,
                                                                                                          ByVal nSize As Int32,
                                                                                                          ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' Write a value to an ini file
    ''' </summary>
    ''' <returns>Nonzero on write success, zero on error</returns>
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String,
                                                                                                              ByVal lpKeyName As String,
                                                                                                              ByVal lpString As String,
                                                                                                              ByVal lpFileName As String) As Int32
    ''' <summary>
    ''' Retrieve information from an INI file
    ''' </summary>
    ''' <param name="strFilename">Filename to read from</param>
    ''' <param name="strSectionTitle">Section to read from</param>
    ''' <param name="strKey">Key to get</param>
    ''' <param name="strDefault">Alternate value returned</param>
    ''' <returns>The requested value or the default value on error</returns>
    Public Function ReadIniValue(ByVal strFilename As String,
                          ByVal strSectionTitle As String,
                          ByVal strKey As String,
                           ByVal strDefault As String) As String
        Dim strTemp As New StringBuilder(256)
        If GetPrivateProfileString(strSectionTitle, strKey, strDefault, strTemp, strTemp.Capacity, strFilename) = 0 Then
            Return strDefault
        Else
            Return strTemp.ToString()
        End If
    End Function
    ''' <summary>
    ''' Issue a write command to the ini file
    ''' </summary>
    ''' <param name="strFilename">Filename to set value in</param>
    ''' <param name="strSectionTitle">Section to set value</param>
    ''' <param name="strKey">Key to set</param>
    ''' <param name="strValue">Value to set</param>
    ''' <returns>True if no error</returns>
    Public Function WriteIniValue(ByVal strFilename As String,
                            ByVal strSectionTitle As String,
                             ByVal strKey As String,
                              ByVal strValue As String) As Boolean
        If WritePrivateProfileString(strSectionTitle, strKey, strValue, strFilename) = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
End Module
End Namespace
