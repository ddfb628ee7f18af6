' Configures the Windows account under which an IIS web application runs, through a dialog that
' can also run unattended. Load reads command-line settings, polls the IIS metabase for the
' application's local path, and fills in the current account from the application pool or, on
' older systems, from an old config file, the registry or a Windows service. Save either rebuilds
' the application's pool with the chosen built-in or user identity, or, at OS version 5.1 and
' below, writes an impersonation element into web.config. Test impersonates the chosen account and
' checks SQL Server and temporary-folder access, while Create adds a local account with net user
' and puts it into groups. The form's Enabled state records whether loading succeeded, and the
' built-in combo index is also the pool identity type.
Imports Microsoft.Win32

Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO
Imports System.ComponentModel
Imports System.ServiceProcess
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Management
Imports System.DirectoryServices
Imports System.Security.Principal
Imports System.Threading
Imports System.DirectoryServices.ActiveDirectory
Imports System.DirectoryServices.AccountManagement
Imports System.Globalization

Public Class ASPNetLogon
    Private Domain As String
    Private SQLServer As String
    Private Database As String
    Private ServiceName As String
    Private IISApp As String
    Private NoUI As Boolean
    Private Enable32Bit As Boolean
    ''' <summary>
    ''' Name/value pairs parsed from the command line when two or more arguments are given.
    ''' </summary>
    Private Args As New Dictionary(Of String, String)
    ''' <summary>
    ''' OS major and minor version as a number, such as 6.1, compared against thresholds to choose
    ''' between the application-pool path and the web.config path.
    ''' </summary>
    Private OSVersion As Single
    ''' <summary>
    ''' Written to the new pool's ManagedRuntimeVersion and can be overridden by the
    ''' FrameworkVersion argument.
    ''' </summary>
    Private FrameworkVersion As String = "v4.0"
    ''' <summary>
    ''' Physical folder of the IIS application; an empty value means it has not been found yet.
    ''' </summary>
    Private AppPath As String = ""

    Private Sub ASPNetLogon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Invariant culture makes the version text built below, such as "6.1" from major 6 and
        ' minor 1, convert to Single with a dot as the decimal separator whatever the regional
        ' settings are.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture

        Dim user As String
        Dim password As String

        Try
            ServiceName = "MultimaxSupportService"
            Database = "multimax"
            OSVersion = System.Environment.OSVersion.Version.Major & "." & System.Environment.OSVersion.Version.Minor

            'Set initial builtin selection
            BuiltinComboBox.SelectedIndex = 0

            SQLServer = "(local)"

            ' GetCommandLineArgs includes the executable at index 0, so a length of 2 means one
            ' user argument (the application name) and 1 means none; two or more user arguments
            ' must each be name=value.
            If System.Environment.GetCommandLineArgs.Length = 2 Then
                'A single command line argument is the IIS application name
                IISApp = System.Environment.GetCommandLineArgs(1)
            ElseIf System.Environment.GetCommandLineArgs.Length = 1 Then
                'Default to harmony if the app name is not specified
                IISApp = "harmony"
            Else
                'Split each command line argument into name and value
                For i As Integer = 1 To System.Environment.GetCommandLineArgs.Length - 1
                    ' Each argument is split at "=" into key and value; an argument without "=" or
                    ' a repeated name raises an exception handled by the outer Catch, which
                    ' reports it and exits.
                    Args.Add(System.Environment.GetCommandLineArgs(i).Split("=")(0), System.Environment.GetCommandLineArgs(i).Split("=")(1))
                Next

                'Parse each command line argument
                For Each p As KeyValuePair(Of String, String) In Args
                    Select Case p.Key
                        Case "IISApp"
                            IISApp = p.Value
                        Case "ServiceName"
                            ServiceName = p.Value
                        Case "NoUI"
                            ' The value is converted implicitly to Boolean, so text such as True
                            ' or False is expected.
                            NoUI = p.Value
                        Case "Username"
                            ' Combo indices are later written unchanged as AppPoolIdentityType,
                            ' where 3 is the named-user case, so the built-in names map to 0, 1, 2
                            ' and 4; any other value is taken as a user name.
                            Select Case p.Value
                                Case "LocalSystem"
                                    BuiltinComboBox.SelectedIndex = 0
                                    BuiltinRadio.Checked = True
                                Case "LocalService"
                                    BuiltinComboBox.SelectedIndex = 1
                                    BuiltinRadio.Checked = True
                                Case "NetworkService"
                                    BuiltinComboBox.SelectedIndex = 2
                                    BuiltinRadio.Checked = True
                                Case "ApplicationPoolIdentity"
                                    BuiltinComboBox.SelectedIndex = 4
                                    BuiltinRadio.Checked = True
                                Case "Default"
                                    DefaultAppPoolRadio.Checked = True
                                Case Else
                                    UserRadio.Checked = True
                                    user = p.Value
                            End Select
                        Case "Password"
                            password = p.Value
                        Case "Enable32Bit"
                            Enable32Bit = p.Value
                        Case "FrameworkVersion"
                            FrameworkVersion = p.Value
                        Case "SQLServer"
                            SQLServer = p.Value
                    End Select
                Next
            End If

            'Print SQLServer and IISApp
            SQLServerLabel.Text = SQLServer
            IISAppLabel.Text = IISApp

            ' Disabling the form also marks loading as incomplete: it is re-enabled only after the
            ' application path is found, and the NoUI block at the end checks Enabled to choose
            ' between saving and closing.
            Me.Enabled = False
            If NoUI Then
                WindowState = FormWindowState.Minimized
            Else
                Me.Show()

                ' The window is activated from a pool thread after a delay, so Load is not
                ' blocked.
                ThreadPool.QueueUserWorkItem(Sub()
                                                 AppActivateWorker()
                                             End Sub)
            End If

            'Wait for IIS application
            Cursor.Current = Cursors.WaitCursor
            ' Polls the metabase up to 20 times with a one-second pause after each failure, about
            ' 20 seconds at most; DoEvents lets the progress bar repaint between attempts.
            For i As Integer = 1 To 20
                Try
                    IISAppFindProgress.Value = i
                    Application.DoEvents()

                    Dim iisDir As New DirectoryEntry("IIS://localhost/W3SVC/1/ROOT/" & IISApp)
                    AppPath = iisDir.InvokeGet("Path")
                    iisDir.Close()
                    ' An empty path is treated like a lookup error so that both lead to the pause
                    ' and another attempt.
                    If AppPath = "" Then
                        Throw New Exception
                    Else
                        Exit For
                    End If
                Catch ex As Exception
                    Thread.Sleep(1000)
                End Try
            Next
            ' After 20 failed attempts the outer Catch shows this message and exits, leaving the
            ' form disabled.
            If AppPath = "" Then
                Throw New Exception("Unable to find Local Path for the application: " & IISApp)
            End If
            IISAppFindProgress.Visible = False
            Me.Enabled = True
            Cursor.Current = Cursors.Default

            'Get IdentityType
            If user = "" Then
                ' Above version 5.1 the identity comes from the pool named after the application
                ' plus "Pool", the same name SaveButton_Click deletes and recreates.
                If OSVersion > 5.1 Then

                    Dim AppPoolsDir As New DirectoryEntry("IIS://localhost/W3SVC/AppPools")
                    Dim appPool As DirectoryEntry = Nothing
                    For Each obj As Object In AppPoolsDir.Children
                        If obj.Name = IISApp & "Pool" Then
                            appPool = obj
                            Exit For
                        End If
                    Next

                    If appPool Is Nothing Then
                        BuiltinRadio.Checked = True
                    Else
                        Dim identityType As Integer
                        Try
                            ' If the property cannot be read, identityType stays 0, which selects
                            ' the first built-in entry.
                            identityType = appPool.InvokeGet("AppPoolIdentityType")
                        Catch ex As Exception
                        End Try
                        ' Types 0 to 2 and 4 map straight to combo indices; 3 is a named user
                        ' whose stored name and password are copied into the text boxes; other
                        ' values leave the radios as they were.
                        Select Case identityType
                            Case 0 To 2, 4
                                BuiltinRadio.Checked = True
                                BuiltinComboBox.SelectedIndex = identityType
                            Case 3
                                UserRadio.Checked = True
                                user = appPool.InvokeGet("WAMUserName")
                                password = appPool.InvokeGet("WAMUserPass")
                        End Select
                    End If
                    DefaultAppPoolRadio.Enabled = False
                Else
                    ' At version 5.1 and below, credentials are first sought in a file named after
                    ' the application with ".old.config", in the parent folder of the
                    ' application's path.
                    If File.Exists(Path.Combine(AppPath, "..\" & IISApp & ".old.config")) Then
                        Dim sr As New System.IO.StreamReader(Path.Combine(AppPath, "..\" & IISApp & ".old.config"))
                        Dim webconfig As String = sr.ReadToEnd
                        sr.Close()

                        Dim CredentialsRegex As New Regex("userName=""(?<userName>.*?)"".+password=""(?<password>.*?)""")
                        ' Regex.Split includes captured groups in its result, so exactly one match
                        ' gives four parts: text before, userName, password, text after; no match
                        ' or several matches give another length and are ignored.
                        Dim Credentials As String() = CredentialsRegex.Split(webconfig)
                        If Credentials.Length = 4 Then
                            user = Credentials(1)
                            password = Credentials(2)
                        End If
                    End If

                    If user = "" Then
                        'Try to get the credentials from the registry, else from the service
                        user = Common.RegQuickRead(RegistryHive.LocalMachine, "SOFTWARE\Fenvinor\multiMAX\multiMAX", "ServiceUserName", "")
                        password = Common.RegQuickRead(RegistryHive.LocalMachine, "SOFTWARE\Fenvinor\multiMAX\multiMAX", "ServicePassword", "")

                        If user = "" Then
                            ' Backslashes and single quotes are escaped for the WQL string
                            ' literal; the service's start account becomes the user, with
                            ' LocalSystem cleared so the field stays empty, and no password is
                            ' obtained this way.
                            Dim myQuery As New SelectQuery("select name, startname from Win32_Service where name = '" & ServiceName.Replace("\", "\\").Replace("'", "\'") & "'")
                            Dim myQueryResults As New ManagementObjectSearcher(myQuery)

                            For Each service As ManagementBaseObject In myQueryResults.Get()
                                user = service.Properties("startname").Value.ToString
                                If user = "LocalSystem" Then
                                    user = ""
                                End If
                            Next
                        Else
                            password = StringCipher.XorString(password, "GROUP4TECHNOLOGY", True)
                        End If
                    End If
                    ' On this path the built-in option is disabled, leaving the named-user and
                    ' default options.
                    UserRadio.Checked = True
                    BuiltinRadio.Enabled = False
                End If
            End If

            WindowsUserTextBox.Text = user
            WindowsPasswordTextBox.Text = password
        Catch ex As Exception
            Dim message As String = "Unable to configure ASP.Net for the application '" & IISApp & "'." & vbCr & vbCr
            If OSVersion > 6.0 Then
                message &= "IIS 6 Metabase Compatibility might not be installed." & vbCr & vbCr
            End If
            MsgBox(message & ex.Message, MsgBoxStyle.Exclamation)

            ' Execution still continues to the NoUI block below after Application.Exit returns.
            Application.Exit()
        End Try


        ' In unattended mode a successful load saves at once; the save is queued on a pool thread
        ' so Load can return first, and SaveThreaded marshals it back to the UI thread.
        If NoUI Then
            If Me.Enabled = True Then
                ThreadPool.QueueUserWorkItem(Sub()
                                                 SaveThreaded()
                                             End Sub)
            Else
                Me.Close()
                Application.Exit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Waits two seconds for the form to be shown, then activates the window of the current
    ''' process; any failure is ignored.
    ''' </summary>
    Private Sub AppActivateWorker()
        Try
            Thread.Sleep(2000)
            AppActivate(Process.GetCurrentProcess.Id)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SaveThreaded()
        ' Invoke runs SaveButton_Click on the UI thread, which owns the controls, and blocks this
        ' pool thread until it finishes.
        Me.Invoke(New EventHandler(AddressOf SaveButton_Click))
    End Sub

    ''' <summary>
    ''' Adds the typed user to the web server group and to ACSAdmin; both calls do nothing unless
    ''' the user radio is selected.
    ''' </summary>
    Private Sub AddGroups()
        AddGroup("IIS")
        AddGroup("ACSAdmin")
    End Sub

    ''' <summary>
    ''' The generic name "IIS" resolves by OS version: IIS_IUSRS at 6.1 and above, IIS_WPG from 5.2
    ''' up to 6.1, and "IIS" unchanged below 5.2; for example OSVersion 6.0 gives IIS_WPG.
    ''' </summary>
    Private Sub AddGroup(Optional ByVal GroupName As String = "IIS")
        If UserRadio.Checked Then
            If GroupName = "IIS" Then
                If OSVersion >= 6.1 Then 'If Windows 7
                    GroupName = "IIS_IUSRS"
                ElseIf OSVersion >= 5.2 Then  'If Windows Server
                    GroupName = "IIS_WPG"
                End If
            End If

            Try
                ' The WinNT provider on the local machine works with local groups and users; the
                ' user is added only when not already a member, and any error is swallowed, so
                ' membership is best effort.
                Dim directoryObject As DirectoryEntry = New DirectoryEntry("WinNT://" & My.Computer.Name & ",Computer")
                Dim iisGroup As DirectoryEntry = directoryObject.Children.Find(GroupName, "group")
                Dim user As DirectoryEntry = directoryObject.Children.Find(WindowsUserTextBox.Text, "user")

                If iisGroup IsNot Nothing AndAlso user IsNot Nothing AndAlso Not iisGroup.Invoke("IsMember", user.Path) Then
                    iisGroup.Invoke("Add", user.Path)

                    iisGroup.CommitChanges()
                    iisGroup.Close()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the typed account is found and enabled; the local Domain hides the
    ''' field of the same name.
    ''' </summary>
    Private Function DoesUserExist() As Boolean
        Try
            Dim Domain As String
            Try
                ' On a machine without a domain this throws and Domain stays Nothing, which VB
                ' treats as equal to "", so the machine's local accounts are searched instead.
                Domain = System.DirectoryServices.ActiveDirectory.Domain.GetComputerDomain.Name
            Catch ex As Exception

            End Try
            If Domain = "" Then
                Using ctx As New PrincipalContext(ContextType.Machine)
                    Using up As UserPrincipal = UserPrincipal.FindByIdentity(ctx, IdentityType.SamAccountName, WindowsUserTextBox.Text)
                        ' If no account is found up is Nothing and reading Enabled throws; the
                        ' Catch then lets the function end without Return, giving the Boolean
                        ' default False.
                        Return up.Enabled.Value
                    End Using
                End Using
            Else
                Using ctx As New PrincipalContext(ContextType.Domain, Domain)
                    Using up As UserPrincipal = UserPrincipal.FindByIdentity(ctx, IdentityType.SamAccountName, WindowsUserTextBox.Text)
                        Return up.Enabled.Value
                    End Using
                End Using
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Quotes one argument for the Windows command-line parser: backslashes before a quote are
    ''' doubled and the quote escaped, and trailing backslashes are doubled because a closing quote
    ''' follows. Example: a\"b becomes "a\\\"b" and C:\dir\ becomes "C:\dir\\".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        Dim escaped As String = Regex.Replace(value, "(\\*)""", "$1$1\""")
        escaped = Regex.Replace(escaped, "(\\+)$", "$1$1")
        Return """" & escaped & """"
    End Function

    Private Sub CreateUser()
        Dim p As Process
        Dim psi As New ProcessStartInfo
        Dim output As String

        Cursor.Current = Cursors.WaitCursor

        Dim StartDateTime As DateTime = Now()

        'net user "Username" "password" /add /EXPIRES:NEVER /LOGONPASSWORDCHG:no /PASSWORDREQ:no
        psi.FileName = "net"
        psi.WindowStyle = ProcessWindowStyle.Hidden
        psi.CreateNoWindow = True
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        ' Both name and password go through QuoteArgument so spaces and quotes reach net user
        ' intact.
        psi.Arguments = "user " & QuoteArgument(WindowsUserTextBox.Text) & " " & QuoteArgument(WindowsPasswordTextBox.Text) & " /add /EXPIRES:NEVER /LOGONPASSWORDCHG:no /PASSWORDREQ:no"
        p = Process.Start(psi)
        ' Standard output is read to its end before standard error; the combined text is used only
        ' to explain a failure.
        output = p.StandardOutput.ReadToEnd
        output = output & p.StandardError.ReadToEnd

        ' Group membership is attempted before the existence check.
        AddGroups()

        ' Success is judged by looking the account up afterwards, not by the exit code of net
        ' user.
        If Not DoesUserExist() Then
            Throw (New Exception("Unable to create user" & vbCr & vbCr & output))
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Validates the chosen account, then applies it either to a freshly built IIS application pool
    ''' or to web.config, and exits on success; errors are shown and leave the form open.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            'Make sure user exists
            If UserRadio.Checked Then
                If WindowsUserTextBox.Text = "" Then
                    Throw (New Exception("Please enter a username"))
                ElseIf Not DoesUserExist() Then
                    ' Cancel returns without changing anything; OK proceeds though the account
                    ' could not be confirmed.
                    If MsgBox("User does not seem to exist. Continue anyway?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If

            ' Any existing pool named after the application plus "Pool" is deleted with its
            ' subtree and recreated, so no earlier settings carry over.
            If OSVersion > 5.1 Then
                Dim AppPoolsDir As New DirectoryEntry("IIS://localhost/W3SVC/AppPools")
                For Each obj As Object In AppPoolsDir.Children
                    If obj.Name = IISApp & "Pool" Then
                        obj.DeleteTree()
                        Exit For
                    End If
                Next

                Dim AppPool As DirectoryEntry = AppPoolsDir.Children.Add(IISApp & "Pool", "IIsApplicationPool")
                ' Each optional property has its own Try so that one the server rejects does not
                ' stop the rest.
                Try '2008/2008r2
                    AppPool.InvokeSet("ManagedPipelineMode", 0)
                Catch ex As Exception
                End Try
                Try '2008/2008r2
                    AppPool.InvokeSet("ManagedRuntimeVersion", FrameworkVersion)
                Catch ex As Exception
                End Try
                Try
                    AppPool.InvokeSet("idleTimeout", 0) 'Disable Idle Timeout
                Catch ex As Exception
                End Try
                Try
                    AppPool.InvokeSet("PeriodicRestartTime", 0) 'Disable Periodic Recycle
                Catch ex As Exception
                End Try
                Try
                    If Enable32Bit Then
                        AppPool.InvokeSet("Enable32BitAppOnWin64", "true") 'Set Enable 32-bit Applications
                    End If
                Catch ex As Exception
                End Try

                ' With the default-pool option neither branch runs, so the new pool keeps its
                ' default identity.
                If BuiltinRadio.Checked Then
                    ' The combo index is written unchanged as the identity type, which is why
                    ' index 3, the named-user type, switches to the user radio instead.
                    AppPool.InvokeSet("AppPoolIdentityType", BuiltinComboBox.SelectedIndex)
                ElseIf UserRadio.Checked Then
                    ' For a named user the account joins the groups first, then its name and
                    ' password are stored in the pool.
                    AddGroups()
                    AppPool.InvokeSet("AppPoolIdentityType", 3)
                    AppPool.InvokeSet("WAMUserName", WindowsUserTextBox.Text)
                    AppPool.InvokeSet("WAMUserPass", WindowsPasswordTextBox.Text)

                End If

                ' The new pool is committed before the application's AppPoolId is pointed at it,
                ' and SetInfo plus CommitChanges write that change to the metabase.
                AppPool.CommitChanges()
                AppPoolsDir.CommitChanges()
                Dim iisDir As New DirectoryEntry("IIS://localhost/W3SVC/1/ROOT/" & IISApp)
                iisDir.Properties("AppPoolId").Value = IISApp & "Pool"
                iisDir.Invoke("SetInfo", Nothing)
                iisDir.CommitChanges()
                iisDir.Close()
                AppPool.Close()
                AppPoolsDir.Close()
            Else
                ' At version 5.1 and below web.config is rebuilt line by line, and any line
                ' containing "<identity impersonate" is replaced whole by a bare "<identity/>"
                ' placeholder.
                Dim sr As New System.IO.StreamReader(Path.Combine(AppPath, "web.config"))
                Dim line As String
                Dim WebConfig As New StringBuilder()
                While True
                    line = sr.ReadLine()
                    If line Is Nothing Then
                        Exit While
                    End If
                    If line.Contains("<identity impersonate") Then
                        WebConfig.AppendLine("<identity/>")
                    Else
                        WebConfig.AppendLine(line)
                    End If
                End While
                sr.Close()

                Dim strWebConfig As String = WebConfig.ToString

                If UserRadio.Checked Then
                    ' SecurityElement.Escape keeps quotes, ampersands and angle brackets in the
                    ' name or password from breaking the XML attributes; with any other option the
                    ' bare element stays, without impersonation.
                    strWebConfig = strWebConfig.Replace("<identity/>", "<identity impersonate=""true"" userName=""" & System.Security.SecurityElement.Escape(WindowsUserTextBox.Text) & """ password=""" & System.Security.SecurityElement.Escape(WindowsPasswordTextBox.Text) & """/>")
                End If

                ' The writer overwrites web.config with the rebuilt text.
                Dim sw As New System.IO.StreamWriter(Path.Combine(AppPath, "web.config"))
                sw.Write(strWebConfig)
                sw.Close()
            End If

            Me.Close()
            Application.Exit()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TestButton_Click(sender As Object, e As EventArgs) Handles TestButton.Click
        Cursor.Current = Cursors.WaitCursor
        TestLogon(False)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Impersonates the selected account and checks what the web application needs: an
    ''' integrated-security SQL connection, a read, a write and a file write in the temporary
    ''' ASP.NET folder. Returns True only when all pass; Saving suppresses the success box, while
    ''' failures are always shown.
    ''' </summary>
    Private Function TestLogon(ByVal Saving As Boolean) As Boolean
        Dim sqlConnection1 As New SqlConnection
        Dim cmd As New SqlCommand("", sqlConnection1)
        Dim csb As New SqlConnectionStringBuilder
        Dim msg As New StringBuilder
        Dim accountType As Impersonator.AccountType

        Dim TempImpersonator As New Impersonator()
        Try

            csb.DataSource = SQLServer
            ' Integrated security makes the connection authenticate as the impersonated Windows
            ' account, since it is opened only after Impersonate.
            csb.IntegratedSecurity = True
            csb.InitialCatalog = Database

            sqlConnection1.ConnectionString = csb.ToString

            If UserRadio.Checked Then
                If WindowsUserTextBox.Text = "" Then
                    Throw (New Exception("Please enter a username"))
                ElseIf Not DoesUserExist() Then
                    Throw (New Exception("User does not exist"))
                Else
                    accountType = Impersonator.AccountType.User
                    AddGroups()
                End If
            ElseIf DefaultAppPoolRadio.Checked Then
                accountType = Impersonator.AccountType.NetworkService
            Else
                ' The combo index is converted directly to Impersonator.AccountType, and the
                ' default-pool option is tested as NetworkService.
                accountType = BuiltinComboBox.SelectedIndex
            End If

            ' The typed name is qualified with the domain of the account running this program.
            TempImpersonator.Impersonate(accountType, Environment.UserDomainName & "\" & WindowsUserTextBox.Text, WindowsPasswordTextBox.Text)

            ' msg gets a label per step and OK once that step passes, so on failure the report
            ' ends at the step that failed.
            msg.AppendLine("User: " & TempImpersonator.ImpersonatedUser.Name)
            msg.AppendLine()

            msg.Append("SQL connection to " & Database & "...")
            sqlConnection1.Open()
            msg.AppendLine("OK")

            msg.Append("SELECT on multimax.VersionTable...")
            cmd.CommandText = "select ReleaseVersion from VersionTable"
            cmd.ExecuteScalar()
            msg.AppendLine("OK")

            msg.Append("UPDATE on multimax.CardInfoTable...")
            ' The update touches only rows whose CardID is already -1 and writes the same value
            ' back, so it checks write permission without changing data.
            cmd.CommandText = "update CardInfoTable set CardID = -1 where CardID = -1"
            cmd.ExecuteNonQuery()
            msg.AppendLine("OK")

            ' The framework 4 temporary folder is tried first, then the 2.0 one; if neither exists
            ' the write test is skipped.
            Dim AspNetTempDir As String = Path.Combine(Environment.GetEnvironmentVariable("windir"), "Microsoft.NET\Framework\v4.0.30319\Temporary ASP.NET Files")
            If Not Directory.Exists(AspNetTempDir) Then
                AspNetTempDir = Path.Combine(Environment.GetEnvironmentVariable("windir"), "Microsoft.NET\Framework\v2.0.50727\Temporary ASP.NET Files")
            End If

            If Directory.Exists(AspNetTempDir) Then
                msg.AppendLine()
                msg.Append("Write access to " & AspNetTempDir & "...")
                ' A GUID-named file is created and deleted to prove write access without colliding
                ' with existing files.
                Dim testfilepath As String = Path.Combine(AspNetTempDir, Guid.NewGuid().ToString)
                Dim fs As New FileStream(testfilepath, FileMode.Create)
                fs.Close()
                File.Delete(testfilepath)
                msg.AppendLine("OK")
            End If

            If Not Saving Then
                MsgBox("Success!" & vbCr & vbCr & msg.ToString(), MsgBoxStyle.Information)
            End If
            Return True
        Catch ex As Win32Exception
            ' Win32 errors are shown without the "Error:" prefix, followed by the steps reached.
            MsgBox(ex.Message & vbCr & vbCr & msg.ToString, MsgBoxStyle.Exclamation)
        Catch ex As Exception
            MsgBox("Error: " & ex.Message & vbCr & vbCr & msg.ToString, MsgBoxStyle.Exclamation)
        Finally
            ' The connection is closed and impersonation undone in every path, success or failure.
            sqlConnection1.Close()
            TempImpersonator.Undo()
        End Try

        Return False
    End Function

    ''' <summary>
    ''' One handler for all three radios: the user fields and Create button are enabled only for the
    ''' user option, and the combo only for the built-in option.
    ''' </summary>
    Private Sub AccountRadio_CheckedChanged(sender As Object, e As EventArgs) Handles BuiltinRadio.CheckedChanged, DefaultAppPoolRadio.CheckedChanged, UserRadio.CheckedChanged
        WindowsUserLabel.Enabled = UserRadio.Checked
        WindowsUserTextBox.Enabled = UserRadio.Checked
        WindowsPasswordTextBox.Enabled = UserRadio.Checked
        WindowsPasswordLabel.Enabled = UserRadio.Checked
        BuiltinComboBox.Enabled = BuiltinRadio.Checked
        CreateButton.Enabled = UserRadio.Checked
    End Sub

    ''' <summary>
    ''' Creates the typed account only when the name is filled in, not already present and
    ''' confirmed; a cancel is reported through the same message box as errors.
    ''' </summary>
    Private Sub CreateButton_Click(sender As Object, e As EventArgs) Handles CreateButton.Click
        Cursor.Current = Cursors.WaitCursor

        Try
            If WindowsUserTextBox.Text = "" Then
                Throw (New Exception("Please enter username"))
            End If
            If DoesUserExist() Then
                Throw (New Exception("User exists already"))
            End If

            If MsgBox("Create user: " & WindowsUserTextBox.Text & "?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question) = MsgBoxResult.Cancel Then
                Throw (New Exception("User was not created"))
            End If

            CreateUser()

            MsgBox("Created user!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try


        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BuiltinComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BuiltinComboBox.SelectedIndexChanged
        ' Index 3 is the named-user identity type, so choosing it moves the selection to the user
        ' radio.
        If BuiltinComboBox.SelectedIndex = 3 Then
            UserRadio.Checked = True
        End If
    End Sub
End Class
