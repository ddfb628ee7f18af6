''' <summary>
''' Keeps string settings in a dictionary loaded from and saved to an XML file through Pickler. The
''' constructor picks the folder, by default a vendor subfolder of the common application data
''' folder named after the assembly containing this class, then calls Read; callers change values
''' through the default indexer and must call Save to persist them.
''' </summary>
Public Class SettingsDic
    Public SettingsPath As String
    Public SettingsFile As String


    Public SettingsInternal As New Dictionary(Of String, String)

    Default Public Property Settings(ByVal Setting As String, Optional ByVal DefaultValue As String = Nothing) As String
        Get
            Dim res As String
            If SettingsInternal.ContainsKey(Setting) Then
                res = SettingsInternal(Setting)
            Else
                ' A missing key yields DefaultValue, Nothing when omitted, and does not add the
                ' key.
                res = DefaultValue
            End If
            Return res
        End Get
        Set(value As String)
            SettingsInternal(Setting) = value
        End Set
    End Property

    Public Sub New(Optional ByVal SettingsFileName As String = "Settings.xml", Optional ByVal SettingsPath_ As String = "")
        If SettingsPath_ = "" Then
            SettingsPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Galdero Tech")
            SettingsPath = IO.Path.Combine(SettingsPath, Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        Else
            SettingsPath = SettingsPath_
        End If
        SettingsFile = IO.Path.Combine(SettingsPath, SettingsFileName)
        Read()
    End Sub

    Public Sub Read()
        ' With no file present, the current dictionary stays as it is.
        If IO.File.Exists(SettingsFile) Then
            SettingsInternal = Pickler.XmlToDictionary(SettingsFile)
        End If
    End Sub

    Public Sub Save()
        If Not IO.Directory.Exists(SettingsPath) Then
            IO.Directory.CreateDirectory(SettingsPath)
        End If
        Pickler.DictionaryToXml(SettingsInternal, SettingsFile)
    End Sub

End Class
