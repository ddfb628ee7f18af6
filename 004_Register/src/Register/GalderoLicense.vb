Imports System.IO
Imports System.Security.Cryptography
Imports System.Management
Imports System.Text
Imports System.Globalization

Namespace Register
Public Class GalderoLicense
    Public LicensePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), da.LocalizedStrings.Bo())
    Public Licenses As New List(Of License)
    Public SymmetryVersion As Integer
    Private ProductCode_ As Codes = -1
    Public ProductName As String
    Public ProductFamily As String
    Public ProductVersion As Integer
    Public ProductLicense As License
    Public LastLoadDate As DateTime
    Public Shared LicenseServiceUrl As String = da.LocalizedStrings.Bn()
    Public Shared TrialDays As Integer = 30
    Public ClientLicenseCount As Integer = 0
    Public Shared Password As String = da.LocalizedStrings.BO()
    Private RequestCode_ As String

    Public Sub New(Optional ProductName As String = Nothing)
        Me.ProductName = ProductName
    End Sub

    Public Property ProductCode As Codes
        Get
            Return Me.ProductCode_
        End Get
        Set(value As Codes)
            Me.ProductCode_ = value
            Me.ProductName = GetProductNameFromCode(value)
        End Set
    End Property

    Public Sub LoadLicenses()
        Licenses.Clear()
        Me.ClientLicenseCount = 0
        If Directory.Exists(Me.LicensePath) = True Then
            For Each File As String In Directory.GetFiles(Me.LicensePath, da.LocalizedStrings.BP())
                Dim L As License = New License(DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.BQ(), da.LocalizedStrings.B()))
                L.ProductName = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bq(), da.LocalizedStrings.B())
                If L.ProductName = da.LocalizedStrings.BR() Then
                    L.ProductName = da.LocalizedStrings.Br()
                End If
                L.RegistrationDate = DateTime.ParseExact(DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.BS(), da.LocalizedStrings.B()), da.LocalizedStrings.Bs(), CultureInfo.InvariantCulture)
                L.RequestCode = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.BT(), da.LocalizedStrings.B())
                L.ActivationCode = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bt(), da.LocalizedStrings.B())
                L.FirstName = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.BU(), da.LocalizedStrings.B())
                L.LastName = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bu(), da.LocalizedStrings.B())
                L.Company = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.BV(), da.LocalizedStrings.B())
                L.Phone = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bv(), da.LocalizedStrings.B())
                L.Email = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.BW(), da.LocalizedStrings.B())
                L.Site = DataAccess.IniNative.ReadIniValue(File, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bw(), da.LocalizedStrings.B())
                L.Filename = File
                If Me.RelevantLicense(L) = True Then
                    Me.ProductLicense = L
                    Me.ClientLicenseCount += L.ClientLicenses
                End If
                Me.Licenses.Add(L)
            Next
        End If
        Me.LastLoadDate = Now
    End Sub

    Public Function CheckLicenses() As Boolean
        For Each L In Licenses
            Try
                Me.CheckLicense(L)
            Catch ex As Exception
                L.InvalidLicense = True
                L.InvalidLicenseMessage = ex.Message
                CheckLicenses = True
            End Try
        Next
    End Function

    Public Function RelevantLicense(License As License) As Boolean
        Dim Result As Boolean = False
        If License.ProductName = Me.ProductName Then Result = True
        If Me.ProductFamily <> da.LocalizedStrings.B() Then
            If License.ProductName.Contains(Me.ProductFamily) Then Result = True
        End If
        If Me.ProductVersion <> 0 Then If Result = True Then Result = Me.ProductVersion = License.Version
        If License.Code = Codes.SUPT Then Result = True
        Return Result
    End Function

    Public Function HasTrainingLicense() As Boolean
        For Each L In Licenses
            If Me.RelevantLicense(L) = True Then If L.Training = True OrElse L.InvalidLicense = True OrElse L.Trial Then Return True
        Next
    End Function

    Public Enum HasLicenseOptions
        None
        ErrorOut
        Prompt
    End Enum

    Public Function HasLicense(Code As Codes, Optional OnNoLicense As HasLicenseOptions = HasLicenseOptions.ErrorOut, Optional SiteID As Integer = Nothing) As Boolean
        If Me.Licenses.Count = 0 Then Me.LoadLicenses()
        Dim ExpMessage As String = da.LocalizedStrings.BX()
        For Each L In Me.Licenses
            Dim MatchesCriteria As Boolean = False
            If L.Code = Code Then MatchesCriteria = True
            If MatchesCriteria = True AndAlso SiteID <> Nothing Then
                Dim ThisSite As Integer = 0
                Dim FullSite() As String = DataAccess.DatabaseHelpers.ToSafeString(L.Site).Split(".")
                If FullSite.Length = 2 Then
                    ThisSite = DataAccess.DatabaseHelpers.ToIntSafe(FullSite(1))
                End If
                If ThisSite <> SiteID Then MatchesCriteria = False
            End If
            If MatchesCriteria = True Then
                If L.Expired = True Then
                    ExpMessage = da.LocalizedStrings.Bx()
                ElseIf L.InvalidLicense = True Then
                    ExpMessage = L.InvalidLicenseMessage
                Else
                    Return True
                End If
            End If
        Next
        Select Case OnNoLicense
            Case HasLicenseOptions.ErrorOut
                Throw New GalderoLicense.NoLicenseException(ExpMessage & da.LocalizedStrings.BY() & GetProductNameFromCode(Code))
            Case HasLicenseOptions.Prompt
                Using R As New Register
                    R.ProductName_ = GetProductNameFromCode(Code)
                    If R.ShowDialog = DialogResult.OK Then
                        Return True
                    Else
                        Throw New GalderoLicense.NoLicenseException(ExpMessage & da.LocalizedStrings.BY() & GetProductNameFromCode(Code))
                    End If
                End Using
            Case Else
                Return False
        End Select
    End Function

    Public Sub CheckPassword(Password As String)
        If Password <> GalderoLicense.Password Then
            Throw New Exception(da.LocalizedStrings.By())
        End If
    End Sub

    Public Function Dashify(Text As String) As String
        Text = Text.Replace(da.LocalizedStrings.J(), da.LocalizedStrings.B())
        Dim Result As String = da.LocalizedStrings.B()
        For c = 0 To Text.Length - 1
            If c > 0 AndAlso c Mod 4 = 0 Then Result &= da.LocalizedStrings.J()
            Result &= Text(c)
        Next
        Return Result
    End Function

    Public ReadOnly Property RequestCode As String
        Get
            If Me.RequestCode_ = da.LocalizedStrings.B() Then Me.GetRequestCode()
            Return Me.RequestCode_
        End Get
    End Property

    Public Function GetRequestCode() As String
        Dim MC As New ManagementClass(da.LocalizedStrings.BZ())
        Dim MOC As ManagementObjectCollection = MC.GetInstances()
        Dim SerNum As String = My.Computer.Name  ' In case can't read SerialNumber from board, at least there may be a unique name for the computer
        For Each MO As ManagementBaseObject In MOC
            Dim SerialValue As Object = MO.Properties(da.LocalizedStrings.Bz()).Value
            SerNum = If(SerialValue Is Nothing, My.Computer.Name, SerialValue.ToString())
            If SerNum = da.LocalizedStrings.bA() Then
                SerNum = My.Computer.Name
            End If
        Next
        Dim sha1 As New SHA1CryptoServiceProvider
        Dim CodeWithDash() As Byte = sha1.ComputeHash(ASCIIEncoding.ASCII.GetBytes(SerNum))
        Dim Result As String = da.LocalizedStrings.B()
        For i = 0 To 3
            Result &= CodeWithDash(i).ToString(da.LocalizedStrings.ae())
        Next
        Me.RequestCode_ = Me.Dashify(Result)
        Return RequestCode_
    End Function

    Public Enum Codes ' CANNOT CHANGE THIS ENUM, ONLY ADD TO IT
        HMY8
        HMNY
        USMC
        AIE3
        PRXY
        EDIX
        RHIN
        AREG
        OTIS
        KONE
        LEV1
        DBRM
        TXTI
        ERRM
        BANR
        BNFI
        R25I
        MPCS
        CLNR
        RGWK
        RGSV
        SYNC
        MBIM
        VACP
        VWEB
        VVFY
        IBDB
        WNKS
        ZZZZ
        RFID
        SUPT
        VTCP
        ITCP
        VBAS
        TAGM
        HLTH
    End Enum

    Public Shared Function GetProductNameFromCode(Code As Codes) As String
        Select Case Code
            Case Codes.HMY8 : Return da.LocalizedStrings.Br()
            Case Codes.HMNY : Return da.LocalizedStrings.bf()
            Case Codes.AIE3 : Return da.LocalizedStrings.bG()
            Case Codes.AREG : Return da.LocalizedStrings.bg()
            Case Codes.EDIX : Return da.LocalizedStrings.bH()
            Case Codes.PRXY : Return da.LocalizedStrings.bh()
            Case Codes.RHIN : Return da.LocalizedStrings.bI()
            Case Codes.USMC : Return da.LocalizedStrings.bi()
            Case Codes.LEV1 : Return da.LocalizedStrings.bJ()
            Case Codes.DBRM : Return da.LocalizedStrings.bj()
            Case Codes.MPCS : Return da.LocalizedStrings.bK()
            Case Codes.TXTI : Return da.LocalizedStrings.bk()
            Case Codes.ERRM : Return da.LocalizedStrings.bL()
            Case Codes.BANR : Return da.LocalizedStrings.bl()
            Case Codes.BNFI : Return da.LocalizedStrings.bM()
            Case Codes.R25I : Return da.LocalizedStrings.bm()
            Case Codes.CLNR : Return da.LocalizedStrings.bN()
            Case Codes.RGWK : Return da.LocalizedStrings.bn()
            Case Codes.RGSV : Return da.LocalizedStrings.bO()
            Case Codes.OTIS : Return da.LocalizedStrings.bo()
            Case Codes.KONE : Return da.LocalizedStrings.bP()
            Case Codes.SYNC : Return da.LocalizedStrings.bp()
            Case Codes.MBIM : Return da.LocalizedStrings.bQ()
            Case Codes.VACP : Return da.LocalizedStrings.bq()
            Case Codes.VWEB : Return da.LocalizedStrings.bR()
            Case Codes.VVFY : Return da.LocalizedStrings.br()
            Case Codes.IBDB : Return da.LocalizedStrings.bS()
            Case Codes.WNKS : Return da.LocalizedStrings.bs()
            Case Codes.RFID : Return da.LocalizedStrings.bT()
            Case Codes.SUPT : Return da.LocalizedStrings.bt()
            Case Codes.VTCP : Return da.LocalizedStrings.bU()
            Case Codes.ITCP : Return da.LocalizedStrings.bu()
            Case Codes.VBAS : Return da.LocalizedStrings.bV()
            Case Codes.TAGM : Return da.LocalizedStrings.bv()
            Case Codes.HLTH : Return da.LocalizedStrings.bW()
            Case Else : Return Code.ToString
        End Select
    End Function

    Public Sub DeleteTrialLicenses()
        'Used when renewing a trial, the pre-existing trial license needs to be deleted
        Me.LoadLicenses()
        For Each L In Me.Licenses
            If L.ProductName = Me.ProductName AndAlso L.Trial = True Then
                File.Delete(L.Filename)
            End If
        Next
        Me.LoadLicenses()
    End Sub

    Public Sub CheckLicense(License As License)
        If Me.SymmetryVersion <> 0 AndAlso License.Version <> 0 AndAlso Me.SymmetryVersion > License.Version Then
            Throw New Exception(da.LocalizedStrings.ba() & Me.SymmetryVersion)
        End If
        If License.RequestCode <> Me.RequestCode Then
            Throw New Exception(da.LocalizedStrings.bB())
        End If
        If License.Expired Then
            Throw New Exception(da.LocalizedStrings.bb())
        End If
        Dim Found As Boolean
        Using sha1 As New SHA1CryptoServiceProvider
            Dim Prefix As String = Left(License.SerialNumber, da.LocalizedStrings.bC().Length)
            For Attempt = 1 To 10000
                Dim Hash() As Byte = sha1.ComputeHash(Encoding.ASCII.GetBytes(Prefix & da.LocalizedStrings.J() & Attempt))
                Dim Candidate As String = Prefix
                For i = 0 To 3
                    Candidate &= Hash(i).ToString(da.LocalizedStrings.ae())
                Next
                Candidate = Me.Dashify(Candidate)
                If Left(Candidate, Candidate.Length - 1) = Left(License.SerialNumber, License.SerialNumber.Length - 1) Then
                    Found = True
                    Exit For
                End If
            Next
            If Not Found Then
                Throw New Exception(da.LocalizedStrings.bc())
            End If
            Dim ActivationHash() As Byte = sha1.ComputeHash(Encoding.ASCII.GetBytes(License.RequestCode & da.LocalizedStrings.J() & License.SerialNumber))
            Dim Activation As String = da.LocalizedStrings.B()
            For i = 0 To 1
                Activation &= ActivationHash(i).ToString(da.LocalizedStrings.ae())
            Next
            If License.ActivationCode <> Activation Then
                Throw New Exception(da.LocalizedStrings.bD())
            End If
        End Using
    End Sub

    Public Sub SaveLicense(License As License)
        If Directory.Exists(Me.LicensePath) = False Then
            Directory.CreateDirectory(Me.LicensePath)
        End If
        Dim LicenseFile As String = Path.Combine(Me.LicensePath, License.SerialNumber & da.LocalizedStrings.bd())
        If License.ProductName = da.LocalizedStrings.B() Then
            License.ProductName = GetProductNameFromCode(License.Code)
        End If
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bq(), License.ProductName)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.BS(), License.RegistrationDate.ToString(da.LocalizedStrings.Bs()))
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.BQ(), License.SerialNumber)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.BT(), License.RequestCode)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bt(), License.ActivationCode)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.BU(), License.FirstName)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bu(), License.LastName)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.BV(), License.Company)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bv(), License.Phone)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.BW(), License.Email)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.Bw(), License.Site)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.bE(), LicenseFile)
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.be(), CStr(License.ClientLicenses))
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.bF(), CStr(License.Trial))
        DataAccess.IniNative.WriteIniValue(LicenseFile, da.LocalizedStrings.Bp(), da.LocalizedStrings.bb(), CStr(License.Expired))
    End Sub

    Public Class NoLicenseException
        Inherits Exception
        Public Sub New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class License
        Public ProductName As String
        Public RegistrationDate As Date
        Public SerialNumber As String
        Public RequestCode As String
        Public ActivationCode As String
        Public ReadOnly Property Version As Integer
            Get
                Dim Ver As String = SerialNumber.Split("-")(1)(0)
                If Ver = da.LocalizedStrings.z() Then Ver = 8
                If Ver = da.LocalizedStrings.cW() Then Ver = 10
                If Code = Codes.SUPT Then Ver = 0
                Return DataAccess.DatabaseHelpers.ToIntSafe(Ver)
            End Get
        End Property
        Public ReadOnly Property Trial As Boolean
            Get
                Return SerialNumber.EndsWith(da.LocalizedStrings.cw())
            End Get
        End Property
        Public ReadOnly Property Training As Boolean
            Get
                Return SerialNumber.EndsWith(da.LocalizedStrings.cX())
            End Get
        End Property
        Public ReadOnly Property ClientLicenses As Integer
            Get
                Return DataAccess.DatabaseHelpers.ToIntSafe(Right(SerialNumber.Split("-")(1), 2))
            End Get
        End Property
        Public ReadOnly Property Expired As Boolean
            Get
                Return Me.Trial = True AndAlso Me.RegistrationDate <> Nothing AndAlso DateDiff(DateInterval.Day, Me.RegistrationDate, Now) > GalderoLicense.TrialDays
            End Get
        End Property
        Public Filename As String
        Public ReadOnly Property Code As Codes
            Get
                Try
                    Return [Enum].Parse(GetType(Codes), SerialNumber.Split("-")(0))
                Catch ex As Exception
                    Return Codes.ZZZZ
                End Try
            End Get
        End Property
        Public InvalidLicense As Boolean
        Public InvalidLicenseMessage As String
        Public FirstName As String
        Public LastName As String
        Public Company As String
        Public Phone As String
        Public Email As String
        Public Site As String

        Sub New(SerialNumber As String)
            Me.SerialNumber = SerialNumber
        End Sub

        Public ReadOnly Property ExpirationDate As Date
            Get
                Return Me.RegistrationDate.AddDays(GalderoLicense.TrialDays)
            End Get
        End Property
    End Class

End Class
End Namespace
