' A Windows Forms dialog that registers and activates product licenses and reports the outcome as
' the process exit code. On Load it reads key=value command-line arguments, fills the site list,
' rebuilds the license object through LoadSettings, prefills the contact fields from a stored
' license and starts a background license check. LoadSettings may queue an early close, either
' after the support-date check or in background mode when a non-trial product license exists.
' OKButton_Click validates the form, rejects serials already stored, gets an activation code
' online or from the offline field, then saves the license. exitCode is set along all these paths
' and becomes the dialog result and process exit code when the form closes.
Imports System.IO
Imports System.Threading
Imports DataAccess

Imports R = My.Resources.Resources
Imports T = LocalizedStrings
Imports C = DataAccess.DatabaseHelpers

Namespace Register
Public Class Register
    ''' <summary>
    ''' Proxy for the license web service, used for trial serials and online activation;
    ''' LoadSettings sets its Url each time it runs.
    ''' </summary>
    Private licenseService As New GalderoLicenseWebServiceReference.GalderoLicenseWebService
    ''' <summary>
    ''' Copied from the BackgroundMode argument; when set, LoadSettings closes the form as soon as a
    ''' non-trial product license is found.
    ''' </summary>
    Private closeWhenLicensed As Boolean

    Public GalderoLicense As GalderoLicense
    ''' <summary>
    ''' 0 means success, 2 means the support period has lapsed, and the default 1 covers every other
    ''' close; FormClosing writes it to Environment.ExitCode.
    ''' </summary>
    Private exitCode As Integer = 1

    ''' <summary>
    ''' -1 means no code was given; otherwise the product name is taken from this code in
    ''' Register_Load and the code is passed to the license object.
    ''' </summary>
    Public ProductCode As GalderoLicense.Codes = -1
    Public ProductName_ As String
    Public ProductFamily As String = T.na
    Public ProductVersion As Integer
    Public BackgroundMode As Boolean
    Public CheckDate As Boolean
    Public SiteRequired As Boolean
    Public CompileDate As String
    Public SQLServer As String
    Public ShowPRITARIOSites As Boolean

    Public Sub New()
        InitializeComponent()
        Me.LoadSettings()
    End Sub

    Private Sub OnlineActivationCheckBox_CheckedChanged(p As Object, q As EventArgs) Handles OnlineActivationCheckBox.CheckedChanged
        OfflinePanel.Visible = Not OnlineActivationCheckBox.Checked
    End Sub

    Private Sub Register_Load(p As Object, q As EventArgs) Handles Me.Load
        ' Setting TopMost to False and then back to True raises the window to the front when it
        ' appears.
        Me.TopMost = False
        Me.TopMost = True

        For Each arg In Environment.GetCommandLineArgs()
            ' The part before "=" selects the field and the part after is its value; CheckDate is
            ' turned on by its key alone and ignores any value, and T.Tilde in a product name is
            ' turned into T.Percent.
            Dim a = arg.Split("="c)
            Select Case a(0)
                Case T.ProductName : ProductName_ = a(1).Replace(T.Tilde, T.Percent)
                Case T.BackgroundMode : BackgroundMode = CBool(a(1)) : closeWhenLicensed = BackgroundMode
                Case T.ProductFamily : ProductFamily = a(1)
                Case T.ProductVersion : ProductVersion = CInt(a(1))
                Case T.CheckDate : CheckDate = True
                Case T.CompileDate : CompileDate = a(1)
                Case T.SiteRequired : SiteRequired = CBool(a(1))
                Case T.ShowPRITARIOSites : ShowPRITARIOSites = CBool(a(1))
            End Select
        Next

        Text = T.NewProductRegistration
        ' A product code takes precedence over any ProductName argument.
        If ProductCode <> -1 Then ProductName_ = GalderoLicense.GetProductNameFromCode(ProductCode)
        If ProductName_ <> T.na Then
            Text &= T.space & ProductName_
        ElseIf ProductFamily <> T.na Then
            Text &= T.space & ProductFamily
        End If

        ' This assignment replaces any ShowPRITARIOSites argument; the site list is filled only
        ' when the family contains the T.Apogee marker.
        ShowPRITARIOSites = ProductFamily.Contains(T.Apogee)
        If ShowPRITARIOSites Then
            Using reader As New StringReader(R.base_identifiers)
                While True
                    Dim i = reader.ReadLine
                    If i Is Nothing Then Exit While
                    If i <> T.na Then
                        ' Each resource line is split at its first T.Percent and the halves are
                        ' swapped, so "A%B" becomes "B" & T.OneSpace & "A".
                        Dim k = i.IndexOf(T.Percent)
                        Dim p1 = Strings.Left(i, k)
                        Dim p2 = Strings.Right(i, i.Length - k - 1) & T.OneSpace & p1
                        If Not SiteComboBox.Items.Contains(p2) Then SiteComboBox.Items.Add(p2)
                    End If
                End While
            End Using
        End If

        ' The constructor already ran LoadSettings before the arguments were parsed. This call
        ' rebuilds GalderoLicense from the parsed values.
        LoadSettings()

        If GalderoLicense.Licenses.Count <> 0 Then
            ' The product's own license is preferred, and the first stored license is used
            ' otherwise, as the source of the contact details.
            Dim license = If(GalderoLicense.ProductLicense, GalderoLicense.Licenses(0))

            FirstNameTextBox.Text = license.FirstName
            LastNameTextBox.Text = license.LastName
            CompanyTextBox.Text = license.Company
            PhoneTextBox.Text = license.Phone
            EmailTextBox.Text = license.Email
            SiteComboBox.Text = license.Site
            If GalderoLicense.ProductLicense IsNot Nothing Then
                GetTrialButton.Visible = False
                If GalderoLicense.ProductLicense.Trial Then
                    SerialNumberTextBox.Text = GalderoLicense.ProductLicense.SerialNumber
                End If
            End If

            ' Focus only takes effect on a visible control, so the form is shown before the serial
            ' box is focused.
            If Not BackgroundMode Then
                Show()
                SerialNumberTextBox.Focus()
            End If
        End If

        ' Setting Checked fires OnlineActivationCheckBox_CheckedChanged, which hides the offline
        ' panel.
        OnlineActivationCheckBox.Checked = True
        ExistingLicensesButton.Enabled = GalderoLicense.Licenses.Count <> 0
        ' The request code is sent with the online activation request and is shown for offline
        ' activation.
        RequestCodeTextBox.Text = GalderoLicense.GetRequestCode()

        ' The current instance is captured because LoadSettings replaces GalderoLicense; the
        ' background check keeps using this one.
        Dim currentLicense = Me.GalderoLicense
        ThreadPool.QueueUserWorkItem(Sub(state) currentLicense.CheckLicenses())
    End Sub

    ''' <summary>
    ''' Builds a new license object from the current field values, so the fields must be set before
    ''' it runs, then loads and checks the stored licenses and decides whether the form should close
    ''' at once.
    ''' </summary>
    Public Sub LoadSettings()
        licenseService.Url = GalderoLicense.LicenseServiceUrl
        licenseService.Url = GalderoLicense.LicenseServiceUrl

        GalderoLicense = New GalderoLicense(ProductName_)
        If ProductCode <> -1 Then GalderoLicense.ProductCode = ProductCode
        GalderoLicense.ProductFamily = ProductFamily
        GalderoLicense.ProductVersion = ProductVersion
        GalderoLicense.LoadLicenses()
        GalderoLicense.CheckLicenses()

        If CheckDate Then
            exitCode = 0
            Dim last_license As GalderoLicense.License = Nothing
            ' Picks the newest relevant non-trial license by RegistrationDate; if there is none,
            ' exitCode stays 0 and the form closes.
            For Each license In GalderoLicense.Licenses
                If GalderoLicense.RelevantLicense(license) AndAlso Not license.Trial Then
                    If last_license Is Nothing OrElse license.RegistrationDate > last_license.RegistrationDate Then last_license = license
                End If
            Next
            Dim DateTime_Now = Now
            ' A CompileDate parsed with the T.MonthDayYear format replaces the current time, so
            ' support age is measured at build time.
            If CompileDate <> T.na Then DateTime_Now = C.ToDateSafe(CompileDate, T.MonthDayYear, T.OK)
            If last_license IsNot Nothing AndAlso
                    DateDiff(DateInterval.Day, last_license.RegistrationDate, DateTime_Now) >= 365 Then
                SupportPanel.Visible = True
                ' The form grows by the panel height plus an 8-pixel margin.
                Height += SupportPanel.Height + 8
                GetTrialButton.Visible = False
                exitCode = 2
            End If
            If exitCode = 0 Then
                WindowState = FormWindowState.Minimized
                ' Close is queued with BeginInvoke rather than called directly, so it runs after
                ' the current constructor or Load handler returns.
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                ' Leaving here skips the background-mode check below, since a close is already
                ' queued.
                Exit Sub
            End If
        End If

        If GalderoLicense.ProductLicense IsNot Nothing AndAlso
                Not GalderoLicense.ProductLicense.Trial AndAlso closeWhenLicensed Then
            exitCode = 0
            WindowState = FormWindowState.Minimized
            BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End If
    End Sub

    Public Sub ClearSerialNumber()
        SerialNumberTextBox.Text = T.na
    End Sub

    Private Sub OfflineLinkLabel_LinkClicked(p As Object, q As LinkLabelLinkClickedEventArgs) Handles OfflineLinkLabel.LinkClicked,
                                                                                                     SupportLinkLabel.LinkClicked
        ' Both link labels share this handler, and the clicked link's own Text is appended to
        ' T.WebsiteName to pick the page.
        Process.Start(T.WebsiteName & p.Text)
    End Sub

    Private Sub GetTrialButton_Click(p As Object, q As EventArgs) Handles GetTrialButton.Click
        Cursor.Current = Cursors.WaitCursor
        GetTrialButton.Enabled = False
        Try
            ' With no product name, T.Kestrel is opened instead of asking the service for a trial
            ' serial.
            If ProductName_ = T.na Then
                Process.Start(T.Kestrel)
            Else
                Dim serial As String = licenseService.GetTrialSerialNumber(GalderoLicense.ProductName)
                If serial = T.na Then Throw New Exception(T.SerialNumberGetFailed)
                SerialNumberTextBox.Text = serial
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Reached on both success and failure, because the Catch only shows the message.
        GetTrialButton.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub OKButton_Click(p As Object, q As EventArgs) Handles OKButton.Click
        Cursor.Current = Cursors.WaitCursor
        OKButton.Enabled = False

        Dim success As Boolean
        Try
            ' Required fields are checked in order, and only the first one that equals T.na is
            ' reported.
            If FirstNameTextBox.Text = T.na Then
                Throw New Exception(T.FirstNeedName)
            ElseIf LastNameTextBox.Text = T.na Then
                Throw New Exception(T.LastNeedName)
            ElseIf CompanyTextBox.Text = T.na Then
                Throw New Exception(T.OrganizationNeeded)
            ElseIf PhoneTextBox.Text = T.na Then
                Throw New Exception(T.PhoneNeeded)
            ElseIf EmailTextBox.Text = T.na Then
                Throw New Exception(T.EmailNeeded)
            ElseIf SiteComboBox.Text = T.na Then
                Throw New Exception(T.SiteNeeded)
            End If

            Dim msg = T.ActValidated
            Dim request = New GalderoLicenseWebServiceReference.GetActivationCodeRequest()

            ' A serial that is already stored always ends in a message; an unexpired trial also
            ' sets success, so the dialog closes after showing its expiry date.
            For Each license In GalderoLicense.Licenses
                If license.SerialNumber = SerialNumberTextBox.Text Then
                    Dim s As String
                    If license.Expired Then
                        s = T.EnteredExpired
                    Else
                        s = T.EnteredHas
                        If license.Trial Then
                            s &= T.Until & license.ExpirationDate.ToShortDateString
                            success = True
                        End If
                    End If
                    Throw New Exception(s)
                End If
            Next

            Dim new_license As New GalderoLicense.License(SerialNumberTextBox.Text)
            request.SerialNumber = SerialNumberTextBox.Text
            request.Company = CompanyTextBox.Text
            request.Email = EmailTextBox.Text
            request.FirstName = FirstNameTextBox.Text
            request.LastName = LastNameTextBox.Text
            request.Phone = PhoneTextBox.Text
            request.RequestCode = RequestCodeTextBox.Text
            request.Site = SiteComboBox.Text
            ' Helper.CopyProperties carries the contact fields, serial and request code from the
            ' request onto the new license.
            Helper.CopyProperties(request, new_license, True)

            If OnlineActivationCheckBox.Checked Then
                ' Online, the service response fills the license and its Result becomes the
                ' message; an unsuccessful response raises its Result as the error.
                Dim response = licenseService.GetActivationCode(request)
                If response.Success Then
                    Helper.CopyProperties(response, new_license, True)
                    msg = response.Result
                Else
                    Throw New Exception(response.Result)
                End If
            Else
                new_license.ActivationCode = ActivationCodeTextBox.Text
                ' Offline, the typed activation code goes through CheckLicense, and the
                ' registration date and product name are set locally.
                GalderoLicense.CheckLicense(new_license)

                new_license.RegistrationDate = Now
                new_license.ProductName = GalderoLicense.ProductName
            End If

            GalderoLicense.SaveLicense(new_license)

            If new_license.Trial Then
                msg &= T.Until & new_license.ExpirationDate.ToShortDateString
            Else
                ' A full license makes any trial licenses redundant, so they are deleted; a trial
                ' instead adds its expiry date to the message.
                GalderoLicense.DeleteTrialLicenses()
            End If

            MsgBox(msg, vbInformation)

            success = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        OKButton.Enabled = True
        ' Licenses are reloaded on every path, so the in-memory list matches what is stored.
        GalderoLicense.LoadLicenses()
        Cursor.Current = Cursors.Default

        If success Then
            exitCode = 0
            Close()
        End If
    End Sub

    Private Sub Me_FormClosing(p As Object, q As FormClosingEventArgs) Handles Me.FormClosing
        ' exitCode 0 maps to OK and every other value maps to Cancel.
        If exitCode = 0 Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If

        Environment.ExitCode = exitCode
    End Sub

    Private Sub ExistingLicensesButton_Click(p As Object, q As EventArgs) Handles ExistingLicensesButton.Click
        Dim licensesDialog As New ExistingLicenses() With {
            .GalderoLicense = Me.GalderoLicense
        }
        ' The dialog shares this form's license object, and licenses are reloaded only when it
        ' returns OK.
        If licensesDialog.ShowDialog() = DialogResult.OK Then Me.GalderoLicense.LoadLicenses()
    End Sub
End Class
End Namespace
