Imports System.IO
Namespace Register
Public Class SettingsDic
    Public SettingsPath As String
    Public SettingsFile As String
    Public SettingsInternal As New Dictionary(Of String, String)
    Default Public Overloads Property Settings(ByVal Setting As String, Optional ByVal DefaultValue As String = Nothing) As String
        Get
            If Me.SettingsInternal.ContainsKey(Setting) Then
                Return Me.SettingsInternal(Setting)
            Else
                Me.SettingsInternal(Setting) = DefaultValue
                Return DefaultValue
            End If

        End Get
        Set(ByVal Value As String)
            Me.SettingsInternal(Setting) = Value
        End Set
    End Property
    Public Sub New(Optional ByVal SettingsFileName As String = "Settings.xml", Optional ByVal SettingsPath_ As String = "", Optional ByVal SkipRead As Boolean = False)
        If SettingsPath_ = da.LocalizedStrings.B() Then
            Me.SettingsPath = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), da.LocalizedStrings.BN())

            Me.SettingsPath = Path.Combine(Me.SettingsPath, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
        Else
            Me.SettingsPath = SettingsPath_
        End If
        Me.SettingsFile = Path.Combine(Me.SettingsPath, SettingsFileName)
        If SkipRead = False Then Me.Read()
    End Sub

    Public Sub Read()
        If File.Exists(Me.SettingsFile) Then
            Me.SettingsInternal = DataAccess.FileSerializer.LoadDictionaryFromFile(Me.SettingsFile)
        End If
    End Sub

    Public Sub [Save]()
        If Directory.Exists(Me.SettingsPath) = False Then
            Directory.CreateDirectory(Me.SettingsPath)
        End If
        DataAccess.FileSerializer.SaveDictionaryToXmlFile(Me.SettingsInternal, Me.SettingsFile)
    End Sub

End Class
End Namespace
