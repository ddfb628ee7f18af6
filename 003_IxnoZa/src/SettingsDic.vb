''' <summary>
''' Holds string settings keyed by name and persists them as an XML file through Pickler. The
''' constructor resolves the folder and file path, then loads the file unless told to skip. Reads
''' through the default property fall back to a caller-supplied default, and Save writes the whole
''' dictionary back, creating the folder first.
''' </summary>
Public Class SettingsDic
    Public SettingsPath As String
    Public SettingsFile As String
    Public SettingsInternal As New Dictionary(Of String, String)
    Public SetDefaultOnRead = True

    Default Public Property Settings(ByVal Setting As String, Optional ByVal DefaultValue As String = Nothing) As String
        Get
            If SettingsInternal.ContainsKey(Setting) Then Return SettingsInternal(Setting)
            ' With SetDefaultOnRead on, a missed lookup stores the default, so a later Save writes
            ' it out; a Nothing default is stored too.
            If SetDefaultOnRead Then SettingsInternal(Setting) = DefaultValue
            Return DefaultValue
        End Get
        Set(ByVal value As String)
            SettingsInternal(Setting) = value
        End Set
    End Property

    Public Sub New(Optional SettingsFileName As String = "Settings.xml", Optional SettingsPath_ As String = "", Optional SkipRead As Boolean = False)
        If SettingsPath_ = "" Then
            SettingsPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Galdero Tech")
            SettingsPath = IO.Path.Combine(SettingsPath, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
        Else
            SettingsPath = SettingsPath_
        End If
        SettingsFile = IO.Path.Combine(SettingsPath, SettingsFileName)
        If Not SkipRead Then Read()
    End Sub

    Public Sub Read()
        'If no settings file, then leave default settings
        If Not IO.File.Exists(SettingsFile) Then Exit Sub
        ' Replaces the whole dictionary, so values set before Read are dropped.
        SettingsInternal = Pickler.XmlToDictionary(SettingsFile)
    End Sub

    Public Sub Save()
        If Not IO.Directory.Exists(SettingsPath) Then IO.Directory.CreateDirectory(SettingsPath)
        Pickler.DictionaryToXml(SettingsInternal, SettingsFile)
    End Sub
End Class
