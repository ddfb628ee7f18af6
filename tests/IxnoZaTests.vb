Imports System.Drawing
Imports System.IO
Imports IxnoZa
Imports Xunit

Public Class IxnoZaTests

    Private Shared Function TempFolder() As String
        Dim Folder = Path.Combine(Path.GetTempPath, "ixnoza-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Private Shared Function FetchExample(UserAgent As String) As String
        Dim Port = If(Environment.GetEnvironmentVariable("WEBHOST_PORT"), "8080")
        Using Client As New Net.WebClient
            If UserAgent IsNot Nothing Then Client.Headers(Net.HttpRequestHeader.UserAgent) = UserAgent
            Return Client.DownloadString("http://127.0.0.1:" & Port & "/ixnoza/Default.aspx")
        End Using
    End Function

    ' The example page, served by the web host, renders each control; Camera and CardHolder
    ' follow the user agent, and Camera deciphers the stored logins.
    <Fact>
    Public Sub ExamplePageRendersEveryControl()
        Dim Page = FetchExample("Mozilla/5.0 (Linux; Android 10) HarmonyBrowser")
        For Each Markup In {"<span class=""message"">Welcome", "<span class=""messageError"">Card not found",
                            "<span class=""messageSuccess""><a href=""cardactions.aspx"">Card saved</a>",
                            "<table class=""statusBar"">", "Acme Security (Training license)", ">jsmith</a>",
                            "<span style=""Color:Red;"" class=""deviceStatusStatus"">Door Forced</span>",
                            "<select name=""Readers"" id=""Readers"">", "<select name=""ReaderGroups"" size=""4""",
                            "<optgroup label=""Ground floor"">", "<audio id=""SoundPlayer""",
                            "src=""http://viewer:secret@axis-camera.example/axis-cgi/jpg/image.cgi?text=0""", "gotoserverpresetno=2",
                            "src=""http://viewer:secret@bosch-camera.example/snap.jpg?JpegSize=M""",
                            "<div class = ""cardHolder active visitor""><div class=""visitorPending"">", "Globex",
                            "harmony://verifyFingerprint/0102AB", "style=""font-weight: bold;"">!Allergies"}
            Assert.Contains(Markup, Page)
        Next
        Assert.Equal(2, Page.Split({"<optgroup "}, StringSplitOptions.None).Length - 1)

        Dim Desktop = FetchExample("Mozilla/5.0 (X11; Linux x86_64) Firefox/115.0")
        Assert.Contains("axis-camera.example/axis-cgi/mjpg/video.cgi", Desktop)
        Assert.DoesNotContain("verifyFingerprint", Desktop)
        ' A client that sends no user agent gets the page too.
        Assert.Contains("<table class=""statusBar"">", FetchExample(Nothing))

        ' A device name is shown as the text it is.
        Dim Lab As New DeviceStatus With {.DeviceName = "R&D Lab"}
        Dim Html As New StringWriter
        Lab.RenderControl(New Web.UI.HtmlTextWriter(Html))
        Assert.Contains(">R&amp;D Lab</span>", Html.ToString)
    End Sub

    ' Track 2 characters: 4 data bits, least significant first, then the odd parity bit.
    Private Shared Function TrackBits(Text As String) As String
        Dim Bits As New System.Text.StringBuilder
        For Each c In Text
            Dim Value = AscW(c) - 48
            Dim Ones = 0
            For b = 0 To 3
                Dim Bit = (Value >> b) And 1
                Ones += Bit
                Bits.Append(Bit)
            Next
            Bits.Append(If(Ones Mod 2 = 0, 1, 0))
        Next
        Return Bits.ToString
    End Function

    Private Shared Function ToBytes(Bits As String) As Byte()
        Bits = Bits.PadRight(((Bits.Length + 7) \ 8) * 8, "0"c)
        Return Enumerable.Range(0, Bits.Length \ 8).Select(Function(i) Convert.ToByte(Bits.Substring(i * 8, 8), 2)).ToArray
    End Function

    Private Const Swipe As String = ";000123004567?"

    ' Raw bits of a swipe give the 12 digits and the two fields; bits that hold no swipe give "0".
    <Fact>
    Public Sub MagstripeDecodesASwipe()
        Dim Raw = ToBytes("00" & TrackBits(Swipe))
        Assert.Equal("000123004567", MagstripeDecode(Raw))
        Assert.Equal({"123", "4567"}, MagstripeDecodeFields(Raw))
        Assert.Equal("0", MagstripeDecode(New Byte(9) {}))
        Assert.Equal({"0", "0"}, MagstripeDecodeFields(New Byte(9) {}))
    End Sub

    ' Forward: the swipe starts 0 to 3 bits in, and any total bit count must decode, the last
    ' whole group included.
    <Fact>
    Public Sub MagstripeDecodesEveryForwardAlignment()
        For Offset = 0 To 3
            For ExtraBytes = 0 To 4
                Dim Raw = ToBytes(New String("0"c, Offset) & TrackBits(Swipe) & New String("0"c, ExtraBytes * 8))
                Assert.Equal("000123004567", MagstripeDecode(Raw))
            Next
        Next
    End Sub

    ' Reversed: the bits come in the opposite order, ending 0 to 4 bits before the last byte's end.
    <Fact>
    Public Sub MagstripeDecodesEveryReversedAlignment()
        Dim Reversed As String = StrReverse(TrackBits(Swipe))
        For Tail = 0 To 4
            Dim Lead = (8 - (Reversed.Length + Tail) Mod 8) Mod 8
            Dim Raw = ToBytes(New String("0"c, Lead + 8) & Reversed & New String("0"c, Tail))
            Assert.Equal("000123004567", MagstripeDecode(Raw))
        Next
    End Sub

    ' The card holder works out its status once; a status the caller set stays.
    <Fact>
    Public Sub CardHolderGetsItsStatus()
        Dim Forced As New CardHolder With {.IndividualForcedInactive = True, .InactiveDateTime = Now.AddDays(1)}
        Forced.GetCardStatus()
        Assert.True(Forced.Inactive)
        Assert.Equal(ResponseMnemonics.Inactive, Forced.ResponseMnemonic)
        Assert.False(Forced.ActiveGranted)

        Dim Granted As New CardHolder With {.ResponseMnemonic = ResponseMnemonics.Granted_Access, .StopBadge = True, .Inactive = True}
        Granted.GetCardStatus()
        Assert.Equal(ResponseMnemonics.Granted_Access, Granted.ResponseMnemonic)
        Assert.True(Granted.ActiveGranted)

        Assert.Equal(DayOfWeek.Monday, TranslateSMSDOWToNET(0))
        Assert.Equal(DayOfWeek.Sunday, TranslateSMSDOWToNET(6))
        Assert.Equal(CType(-1, DayOfWeek), TranslateSMSDOWToNET(7))
    End Sub

    ' Precedence: stop, lost, expired, pending, inactive, active; lost and stop count only when inactive.
    <Theory>
    <InlineData(False, True, True, True, -1, -9, ResponseMnemonics.Stop)>
    <InlineData(True, False, True, False, 9, -9, ResponseMnemonics.Stop)>
    <InlineData(False, True, False, True, -1, -9, ResponseMnemonics.Card_Lost)>
    <InlineData(False, False, True, True, -1, -9, ResponseMnemonics.Card_Expired)>
    <InlineData(False, True, False, False, -1, 9, ResponseMnemonics.Card_Expired)>
    <InlineData(False, True, False, False, 9, 1, ResponseMnemonics.Pending)>
    <InlineData(False, True, False, False, 9, -9, ResponseMnemonics.Inactive)>
    <InlineData(False, False, True, True, 9, -9, ResponseMnemonics.Active)>
    Public Sub CardStatusPrecedence(Forced As Boolean, Inactive As Boolean, StopBadge As Boolean, Lost As Boolean,
                                    InactiveInDays As Integer, ActiveInDays As Integer, Expected As ResponseMnemonics)
        Assert.Equal(Expected, AMAGAddon2.GetCardStatus(Forced, Inactive, StopBadge, Lost, Now.AddDays(InactiveInDays), Now.AddDays(ActiveInDays)))
    End Sub

    ' Events queue in the batch queue, cut to the column sizes; plain events go black at 20.
    <Fact>
    Public Sub LogAMAGBatchQueuesEvents()
        SyncLock LogAMAGBatchQueue
            LogAMAGBatchQueue.Clear()
        End SyncLock
        Dim [When] = New DateTime(2024, 5, 1, 8, 30, 0)
        LogAMAGBatch(False, New String("w"c, 250), Nothing, [When], Nothing, "Baker", AlarmPriority:=60, AlarmColor:="Blue")
        LogAMAGBatch(True, "Door forced", "Front Door", [When], "Tom", "Baker", AlarmPriority:=10, AlarmColor:="", CardID:=8)
        Assert.Equal(2, LogAMAGBatchQueue.Count)
        With LogAMAGBatchQueue(0)
            Assert.Equal(200, .What.Length)
            Assert.Equal("", .Where)
            Assert.Equal("", .FirstName)
            Assert.Equal(20, .AlarmPriority)
            Assert.Equal("Black", .AlarmColor)
        End With
        With LogAMAGBatchQueue(1)
            Assert.Equal(10, .AlarmPriority)
            Assert.Equal("Black", .AlarmColor)
            Assert.Equal(8, .CardID)
            Assert.Equal([When], .When)
        End With
        LogAMAGBatchQueue.Clear()
    End Sub

    ' A level built as GetThreatLevels builds it (BGR colour column) gets its readable colour;
    ' a level outside 1 to 5 has none.
    <Fact>
    Public Sub ThreatLevelTakesItsColours()
        Dim Level As New ThreatLevelClass("Elevated", 3, GalderoUtilities.Common.BGRToColor(&HCCFF))
        Assert.Equal(SMSThreatLevel3Color.ToArgb, Level.Color.ToArgb)
        Assert.Equal(Color.Yellow, Level.ColorReadable)
        Assert.Equal(Color.Yellow.ToArgb, Level.ColorReadableInt)
        Assert.Throws(Of KeyNotFoundException)(Function() New ThreatLevelClass("Unknown", 6, Color.Black))
    End Sub

    ' Imports are created with their GUID, queued (priority first) and counted until final.
    <Fact>
    Public Sub DataImporterQueuesImports()
        Dim Importer As New DataImporterClass
        Dim First = Importer.CreateImport()
        Dim Urgent = Importer.CreateImport()
        Urgent.Priority = True
        Assert.NotEqual(Guid.Empty, First.GUID)
        Assert.NotEqual(First.GUID, Urgent.GUID)
        Importer.AddImportNoThread(First)
        Importer.AddImportNoThread(Urgent)
        Assert.Same(Urgent, Importer.DataImports(0))
        First.Status = DataImporterClass.ImportStatus.Complete
        Assert.Equal(1, Importer.GetUnfinishedImports)
    End Sub

    <Fact>
    Public Sub ImportSqlText()
        Dim Importer As New DataImporterClass
        Dim Import = Importer.CreateImport()
        Import.RecordRequest = DataImporterClass.RecordRequests.Delete
        Import.Fields("LastName") = " O'Brien" & New String("x"c, 40)
        Import.Fields("PIN") = "123456789012"
        Dim n = Environment.NewLine
        Assert.Equal("insert into DataImportTable (" & n & "BatchReference" & n & ",ImportNow" & n & ",RecordRequest" & n &
                     ",RecordStatus" & n & ",[LastName]" & n & ",[PIN]" & n & ") values (" & n & "'" & Import.GUID.ToString & "'" & n &
                     ",1" & n & ",42" & n & ",0" & n & ",'O''Brien" & New String("x"c, 33) & "'" & n & ",'1234567890'" & n &
                     ") select scope_identity()" & n, Importer.ConvertImportToSQL(Import))

        ' A visitor with a face goes to the visitor table, with RecordStatus left for the worker.
        Dim Visitor = Importer.CreateImport()
        Visitor.Visitor = True
        Visitor.Face = {1}
        Visitor.Fields("Col]") = "a"
        Dim Sql = Importer.ConvertImportToSQL(Visitor)
        Assert.StartsWith("insert into VisitorDataImportTable (", Sql)
        Assert.DoesNotContain("RecordStatus", Sql)
        Assert.Contains(",[Col]]]" & n & ") values (", Sql)
        Assert.EndsWith(",1" & n & ",0" & n & ",'a'" & n & ") select scope_identity()" & n, Sql)
    End Sub

    <Fact>
    Public Sub TrimFieldCutsKnownColumns()
        Dim Long_ = New String("y"c, 130)
        Assert.Equal(40, TrimField("LastName", Long_).Length)
        Assert.Equal(40, TrimField("PersonalData7", Long_).Length)
        Assert.Equal(40, TrimField("CardIdentifier", Long_).Length)
        Assert.Equal(128, TrimField("EmployeeReference", Long_).Length)
        Assert.Equal("1234567890", TrimField("pin", "123456789012"))
        Assert.Equal(Long_, TrimField("Notes", "  " & Long_ & " "))
        Assert.Equal(" ", TrimField("FirstName", " "))
        Assert.Equal("", TrimField("FirstName", Nothing))
    End Sub

    ' Pending imports are saved one file each (GUID.Server) and loaded back by the same server only;
    ' an unreadable file is logged and skipped.
    <Fact>
    Public Sub PendingImportsSaveAndLoad()
        Dim Folder = TempFolder()
        Dim Importer As New DataImporterClass With {.Server = "sql1", .ImportsPath = Folder}
        Dim Import = Importer.CreateImport()
        Import.Fields("FirstName") = "Ann"
        Import.Status = DataImporterClass.ImportStatus.Getting_CardID
        Importer.SaveImport(Import)
        File.WriteAllText(Path.Combine(Folder, "broken.sql1"), "not an import")

        Dim Reloaded As New DataImporterClass With {.Server = "sql1", .ImportsPath = Folder}
        Dim Logs As New List(Of String)
        AddHandler Reloaded.Log, Sub(m) Logs.Add(m)
        Reloaded.LoadImports()
        Dim Loaded = Reloaded.DataImports.Single
        Assert.Equal(Import.GUID, Loaded.GUID)
        Assert.Equal("Ann", Loaded.FirstName)
        Assert.Equal(DataImporterClass.ImportStatus.Getting_CardID, Loaded.Status)
        Assert.True(Loaded.Saved)
        Assert.Contains(Logs, Function(m) m.Contains("Error loading import from disk"))

        Dim OtherServer As New DataImporterClass With {.Server = "sql2", .ImportsPath = Folder}
        OtherServer.LoadImports()
        Assert.Empty(OtherServer.DataImports)

        Reloaded.DeleteImport(Loaded)
        Assert.False(File.Exists(Path.Combine(Folder, Import.GUID.ToString & ".sql1")))
        Directory.Delete(Folder, True)
    End Sub

    ' Values and read defaults are saved through Pickler and read back by a new instance.
    <Fact>
    Public Sub SettingsRoundTrip()
        Dim Folder = TempFolder()
        Dim Settings As New SettingsDic("Settings.xml", Folder)
        Assert.Equal("sql1", Settings("Server", "sql1"))
        Settings("User") = "bob"
        Assert.Null(Settings("Missing"))
        Settings.Save()

        Dim Again As New SettingsDic("Settings.xml", Folder)
        Assert.Equal("sql1", Again("Server", "other"))
        Assert.Equal("bob", Again("User"))
        Assert.True(Again.SettingsInternal.ContainsKey("Missing"))
        Assert.Null(Again("Missing", "late default"))
        Directory.Delete(Folder, True)
    End Sub
End Class
