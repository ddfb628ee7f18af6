Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports Microsoft.Win32
Imports Register
Imports Xunit

''' <summary>
''' 004 Register. The hidden strings are stubbed (each returns its own member name), so titles and
''' messages read as member names. The dialog runs as users start it, with App.exe.config pointing
''' at the licence stand-in on WEBHOST_PORT (default 8080), which always refuses.
''' </summary>
<Collection("Desktop")>
Public Class RegisterTests
    Private Shared ReadOnly Port As String = If(Environment.GetEnvironmentVariable("WEBHOST_PORT"), "8080")
    Private Shared ReadOnly LicenseDir As String = New GalderoLicense().LicensePath

    ''' <summary>A copy of the program whose licence service URL uses this run's port.</summary>
    Private Shared Function StartDialog(ParamArray Args As String()) As Desktop
        Dim Dir As String = Path.Combine(Path.GetTempPath, "register-" & Port)
        Directory.CreateDirectory(Dir)
        For Each f In {"App.exe", "GalderoUtilities.dll"}
            File.Copy(Path.Combine(AppContext.BaseDirectory, f), Path.Combine(Dir, f), True)
        Next
        File.WriteAllText(Path.Combine(Dir, "App.exe.config"),
            File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "App.exe.config")).Replace("127.0.0.1:8080", "127.0.0.1:" & Port))
        Dim Program As New Desktop(Path.Combine(Dir, "App.exe"), Args)
        Assert.True(Program.WaitForWindow("NewProductRegistrationspace" & Args(0).Split("="c)(1)))
        Thread.Sleep(3000)
        Return Program
    End Function

    Private Shared Function Window() As String
        Return Desktop.Run("xdotool", "search --name ""^NewProductRegistration""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)(0)
    End Function

    Private Shared Sub Click(X As Integer, Y As Integer)
        ' The pointer comes in from outside the form, so the control under it sees it enter first.
        Desktop.Run("xdotool", "mousemove 0 0 sleep 0.5 mousemove --window " & Window() & " " & X & " " & Y & " sleep 0.5 click 1")
        Thread.Sleep(1500)
    End Sub

    ''' <summary>The message box's text (beside its icon), then Return to close it.</summary>
    Private Shared Function Message(Program As Desktop) As String
        Assert.True(Program.WaitForWindow("^App$", 30))
        Thread.Sleep(1000)
        Dim Text As String = Desktop.ScreenText(Desktop.Run("xdotool", "search --name ""^App$""").Trim, 50)
        Program.Key("Return")
        Thread.Sleep(1000)
        Return Text.Replace(vbLf, " ")
    End Function

    <Fact>
    Public Sub OpensWithTheArgumentsTitleAndRequestCode()
        Using Program = StartDialog("ProductName=Demo")
            Click(25, 206) ' I'm Online Now: off shows the offline panel with the request code
            ' tesseract reads this font's J as j, l or I.
            Dim Plain = Function(t As String) t.ToUpper.Replace("L", "J").Replace("I", "J")
            Dim Text As String = Desktop.ScreenText(Window())
            Assert.Contains("Request", Text)
            Assert.Contains(Plain(New GalderoLicense("Demo").GetRequestCode()), Plain(Text))
        End Using
    End Sub

    <Fact>
    Public Sub GetTrialIsRefusedAndNoSerialIsIssued()
        Using Program = StartDialog("ProductName=Demo")
            Click(517, 184)
            Thread.Sleep(3000)
            ' The stand-in answers an empty serial: no error box, and the serial box stays empty.
            Assert.Equal("", Desktop.Run("xdotool", "search --name ""^App$""").Trim)
            Assert.DoesNotMatch("[0-9A-Z]{4}-", Desktop.ScreenText(Window()))
        End Using
    End Sub

    <Fact>
    Public Sub OnlineAndOfflineActivationAreRefusedAndNothingIsSaved()
        Dim Before As Integer = If(Directory.Exists(LicenseDir), Directory.GetFiles(LicenseDir).Length, 0)
        Using Program = StartDialog("ProductName=Demo")
            Click(519, 339) ' OK, online
            Assert.Contains("this licence service issues no activation codes", Message(Program))
            Click(25, 206)
            Click(519, 339) ' OK, offline: CheckLicense finds no serial of this form
            Assert.Contains("BC", Message(Program).ToUpper)
            Assert.False(Program.Process.HasExited)
        End Using
        Assert.Equal(Before, If(Directory.Exists(LicenseDir), Directory.GetFiles(LicenseDir).Length, 0))
    End Sub

    <Fact>
    Public Sub ExistingLicensesListsEachValueUnderItsHeader()
        Dim Lic As New GalderoLicense("Demo")
        Dim L As New GalderoLicense.License("HMY8-81-0000") With {.ProductName = "Demo", .RegistrationDate = Now.AddDays(-40),
                                                                     .InvalidLicense = True, .InvalidLicenseMessage = "bad"}
        Lic.Licenses.Add(L)
        Using Dialog As New ExistingLicenses With {.GalderoLicense = Lic}
            Dialog.Show()
            Dim List = Dialog.Controls.OfType(Of ListView).First
            Dim Row = List.Items(0)
            Dim Cell = Function(Header As String) Row.SubItems(List.Columns.Cast(Of ColumnHeader).First(Function(c) c.Text = Header).Index).Text
            Assert.Equal(L.SerialNumber, Cell("Serial Number"))
            Assert.Equal(CStr(L.Version), Cell("Version"))
            Assert.Equal(CStr(L.ClientLicenses), Cell("Client Licenses"))
            Assert.Equal(L.RegistrationDate.ToShortDateString, Cell("Registration Date"))
            Assert.Equal(CStr(L.Trial), Cell("Trial"))
            Assert.Equal(CStr(L.Training), Cell("Training"))
            Assert.Equal(CStr(L.Expired), Cell("Expired"))
            Assert.Equal("bad", Cell("Invalid License"))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingWithoutRegisteringExitsWithOne()
        Using Program = StartDialog("ProductName=Demo", "BackgroundMode=False")
            CloseWindow(CLng(Window()))
            Assert.True(Program.Process.WaitForExit(20000))
            Assert.Equal(1, Program.Process.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub HasLicenseWithoutALicense()
        Dim Lic As New GalderoLicense("Demo") With {.LicensePath = Path.Combine(Path.GetTempPath, "no-licenses")}
        Assert.False(Lic.HasLicense(GalderoLicense.Codes.HMY8, GalderoLicense.HasLicenseOptions.None))
        Dim ex = Assert.Throws(Of GalderoLicense.NoLicenseException)(Sub() Lic.HasLicense(GalderoLicense.Codes.RHIN))
        Assert.EndsWith(GalderoLicense.GetProductNameFromCode(GalderoLicense.Codes.RHIN), ex.Message)
    End Sub

    ''' <summary>A stored licence that CheckLicense refuses is marked invalid, and HasLicense gives its reason.</summary>
    <Fact>
    Public Sub CheckLicenseRefusesMadeUpLicences()
        Dim Lic As New GalderoLicense("Demo")
        Dim Foreign As New GalderoLicense.License("HMY8-81-1234") With {.RequestCode = "0000-0000", .ActivationCode = "1234"}
        Dim Unknown As New GalderoLicense.License("HMY8-81-1234") With {.RequestCode = Lic.GetRequestCode(), .ActivationCode = "1234"}
        Lic.Licenses.AddRange({Foreign, Unknown})
        Assert.True(Lic.CheckLicenses())
        Assert.True(Foreign.InvalidLicense AndAlso Unknown.InvalidLicense)
        Assert.NotEqual(Foreign.InvalidLicenseMessage, Unknown.InvalidLicenseMessage)
        Dim ex = Assert.Throws(Of GalderoLicense.NoLicenseException)(Sub() Lic.HasLicense(GalderoLicense.Codes.HMY8))
        Assert.StartsWith(Unknown.InvalidLicenseMessage, ex.Message)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptAndReturned()
        Dim Settings As New AppSettings("RegisterTests", "Tests", RegistryHive.CurrentUser)
        Settings.localAppSettings("Name") = "Ann"
        Assert.Equal("x", Settings("Missing", "x", True))
        Assert.Null(Settings("Unset", Nothing, True))
        Settings.Save()
        Dim Again As New AppSettings("RegisterTests", "Tests", RegistryHive.CurrentUser)
        Again.Read()
        Assert.Equal("Ann", Again("Name"))
        Assert.Equal("x", Again("Missing"))

        Dim Dir As String = Path.Combine(Path.GetTempPath, "settingsdic")
        Directory.CreateDirectory(Dir)
        File.WriteAllText(Path.Combine(Dir, "s.xml"), "<Settings><Server>db1</Server></Settings>")
        Dim Dic As New SettingsDic("s.xml", Dir)
        Assert.Equal("db1", Dic("Server"))
        Assert.Equal("7", Dic("Port", "7"))
        Assert.Equal("7", Dic("Port"))

        Dim Table As New SerializableDictionary(Of String, Integer) From {{"a", 1}, {"b", 2}}
        Dim Serializer As New XmlSerializer(Table.GetType)
        Dim Text As New StringWriter
        Serializer.Serialize(Text, Table)
        Dim Back = CType(Serializer.Deserialize(New StringReader(Text.ToString)), SerializableDictionary(Of String, Integer))
        Assert.Equal(2, Back("b"))
        Assert.Equal(2, Back.Count)
    End Sub

    <Fact>
    Public Sub RecursiveFileListFindsMatchingFilesInSubfolders()
        Dim Dir As String = Path.Combine(Path.GetTempPath, "filelist-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(Dir, "sub", "deeper"))
        For Each f In {"a.lic", "b.txt", "sub/c.lic", "sub/deeper/d.lic"}
            File.WriteAllText(Path.Combine(Dir, f), "")
        Next
        Dim Found = New RecursiveFileList(Dir, "*.lic").ReturnFiles.Cast(Of String).Select(Function(f) Path.GetFileName(f))
        Assert.Equal({"a.lic", "c.lic", "d.lic"}, Found.OrderBy(Function(f) f))
    End Sub

    ' Sends WM_DELETE_WINDOW, as a window manager's close button does (Xvfb has none).
    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(Name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XInternAtom(Display As IntPtr, Name As String, OnlyIfExists As Boolean) As Long
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSendEvent(Display As IntPtr, Window As Long, Propagate As Boolean, Mask As Long, [Event] As Long()) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(Display As IntPtr) As Integer
    End Function

    Private Shared Sub CloseWindow(Window As Long)
        Dim Display = XOpenDisplay(IntPtr.Zero)
        Dim Ev(23) As Long ' XClientMessageEvent: type, serial, send_event, display, window, message_type, format, data
        Ev(0) = 33
        Ev(3) = Display.ToInt64
        Ev(4) = Window
        Ev(5) = XInternAtom(Display, "WM_PROTOCOLS", False)
        Ev(6) = 32
        Ev(7) = XInternAtom(Display, "WM_DELETE_WINDOW", False)
        XSendEvent(Display, Window, False, 0, Ev)
        XCloseDisplay(Display)
    End Sub
End Class
