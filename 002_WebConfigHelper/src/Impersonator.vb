Imports System.Runtime.InteropServices
Imports System.Security.Principal

''' <summary>
''' Runs the calling thread as another account until Undo: a named user through advapi32
''' LogonUser, or one of the built-in accounts.
''' </summary>
Public Class Impersonator
    ' The order is that of the form's built-in account list and of IIS' AppPoolIdentityType.
    Public Enum AccountType
        LocalSystem = 0
        LocalService = 1
        NetworkService = 2
        User = 3
        ApplicationPoolIdentity = 4
    End Enum

    Private Const LOGON32_LOGON_INTERACTIVE As Integer = 2
    Private Const LOGON32_LOGON_SERVICE As Integer = 5
    Private Const LOGON32_PROVIDER_DEFAULT As Integer = 0

    <DllImport("advapi32.dll", SetLastError:=True, CharSet:=CharSet.Unicode)>
    Private Shared Function LogonUser(ByVal lpszUsername As String, ByVal lpszDomain As String, ByVal lpszPassword As String,
                                      ByVal dwLogonType As Integer, ByVal dwLogonProvider As Integer, ByRef phToken As IntPtr) As Boolean
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
    End Function

    Private Token As IntPtr = IntPtr.Zero
    Private Context As WindowsImpersonationContext

    Public Property ImpersonatedUser As WindowsIdentity

    ''' <summary>
    ''' DomainAndUser ("DOMAIN\user") and Password are used for AccountType.User only. LocalSystem and
    ''' ApplicationPoolIdentity have no logon of their own, so the thread keeps its own identity.
    ''' </summary>
    Public Sub Impersonate(ByVal Account As AccountType, ByVal DomainAndUser As String, ByVal Password As String)
        Dim Domain As String = "NT AUTHORITY"
        Dim User As String
        Dim LogonType As Integer = LOGON32_LOGON_SERVICE
        Select Case Account
            Case AccountType.LocalService
                User = "LOCAL SERVICE"
            Case AccountType.NetworkService
                User = "NETWORK SERVICE"
            Case AccountType.User
                Dim Parts As String() = DomainAndUser.Split("\"c)
                Domain = Parts(0)
                User = Parts(Parts.Length - 1)
                LogonType = LOGON32_LOGON_INTERACTIVE
            Case Else
                ImpersonatedUser = WindowsIdentity.GetCurrent()
                Exit Sub
        End Select

        If Not LogonUser(User, Domain, Password, LogonType, LOGON32_PROVIDER_DEFAULT, Token) Then
            Throw New ComponentModel.Win32Exception(Marshal.GetLastWin32Error())
        End If
        ImpersonatedUser = New WindowsIdentity(Token)
        Context = ImpersonatedUser.Impersonate()
    End Sub

    Public Sub Undo()
        If Context IsNot Nothing Then
            Context.Undo()
            Context = Nothing
        End If
        If Token <> IntPtr.Zero Then
            CloseHandle(Token)
            Token = IntPtr.Zero
        End If
    End Sub
End Class
