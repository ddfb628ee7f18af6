Namespace Register
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FirstNameLabel = New System.Windows.Forms.Label()
        Me.FirstNameTextBox = New System.Windows.Forms.TextBox()
        Me.LastNameLabel = New System.Windows.Forms.Label()
        Me.LastNameTextBox = New System.Windows.Forms.TextBox()
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.CompanyTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.SiteLabel = New System.Windows.Forms.Label()
        Me.SerialNumberLabel = New System.Windows.Forms.Label()
        Me.RequestCodeLabel = New System.Windows.Forms.Label()
        Me.RequestCodeTextBox = New System.Windows.Forms.TextBox()
        Me.ActivationCodeLabel = New System.Windows.Forms.Label()
        Me.OnlineActivationCheckBox = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SerialNumberTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.OfflinePanel = New System.Windows.Forms.Panel()
        Me.ActivationCodeTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.OfflineLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.OfflineNoteLabel = New System.Windows.Forms.Label()
        Me.GetTrialButton = New System.Windows.Forms.Button()
        Me.ExistingLicensesButton = New System.Windows.Forms.Button()
        Me.SupportLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SupportPanel = New System.Windows.Forms.Panel()
        Me.SupportTextLabel = New System.Windows.Forms.Label()
        Me.SupportTitleLabel = New System.Windows.Forms.Label()
        Me.SiteComboBox = New System.Windows.Forms.ComboBox()
        Me.OfflinePanel.SuspendLayout()
        Me.SupportPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'FirstNameLabel
        '
        Me.FirstNameLabel.AutoSize = True
        Me.FirstNameLabel.Location = New System.Drawing.Point(8, 8)
        Me.FirstNameLabel.Name = "FirstNameLabel"
        Me.FirstNameLabel.Size = New System.Drawing.Size(57, 13)
        Me.FirstNameLabel.TabIndex = 0
        Me.FirstNameLabel.Text = "First Name"
        '
        'FirstNameTextBox
        '
        Me.FirstNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FirstNameTextBox.Location = New System.Drawing.Point(96, 8)
        Me.FirstNameTextBox.Name = "FirstNameTextBox"
        Me.FirstNameTextBox.Size = New System.Drawing.Size(303, 20)
        Me.FirstNameTextBox.TabIndex = 0
        '
        'LastNameLabel
        '
        Me.LastNameLabel.AutoSize = True
        Me.LastNameLabel.Location = New System.Drawing.Point(8, 32)
        Me.LastNameLabel.Name = "LastNameLabel"
        Me.LastNameLabel.Size = New System.Drawing.Size(58, 13)
        Me.LastNameLabel.TabIndex = 0
        Me.LastNameLabel.Text = "Last Name"
        '
        'LastNameTextBox
        '
        Me.LastNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LastNameTextBox.Location = New System.Drawing.Point(96, 32)
        Me.LastNameTextBox.Name = "LastNameTextBox"
        Me.LastNameTextBox.Size = New System.Drawing.Size(303, 20)
        Me.LastNameTextBox.TabIndex = 1
        '
        'CompanyLabel
        '
        Me.CompanyLabel.AutoSize = True
        Me.CompanyLabel.Location = New System.Drawing.Point(8, 56)
        Me.CompanyLabel.Name = "CompanyLabel"
        Me.CompanyLabel.Size = New System.Drawing.Size(51, 13)
        Me.CompanyLabel.TabIndex = 0
        Me.CompanyLabel.Text = "Company"
        '
        'CompanyTextBox
        '
        Me.CompanyTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompanyTextBox.Location = New System.Drawing.Point(96, 56)
        Me.CompanyTextBox.Name = "CompanyTextBox"
        Me.CompanyTextBox.Size = New System.Drawing.Size(303, 20)
        Me.CompanyTextBox.TabIndex = 2
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.Location = New System.Drawing.Point(8, 80)
        Me.PhoneLabel.Name = "PhoneLabel"
        Me.PhoneLabel.Size = New System.Drawing.Size(38, 13)
        Me.PhoneLabel.TabIndex = 0
        Me.PhoneLabel.Text = "Phone"
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PhoneTextBox.Location = New System.Drawing.Point(96, 80)
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(303, 20)
        Me.PhoneTextBox.TabIndex = 3
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(8, 104)
        Me.EmailLabel.Name = "EmailLabel"
        Me.EmailLabel.Size = New System.Drawing.Size(32, 13)
        Me.EmailLabel.TabIndex = 0
        Me.EmailLabel.Text = "Email"
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EmailTextBox.Location = New System.Drawing.Point(96, 104)
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(303, 20)
        Me.EmailTextBox.TabIndex = 4
        '
        'SiteLabel
        '
        Me.SiteLabel.AutoSize = True
        Me.SiteLabel.Location = New System.Drawing.Point(8, 128)
        Me.SiteLabel.Name = "SiteLabel"
        Me.SiteLabel.Size = New System.Drawing.Size(56, 13)
        Me.SiteLabel.TabIndex = 0
        Me.SiteLabel.Text = "Site Name"
        '
        'SerialNumberLabel
        '
        Me.SerialNumberLabel.AutoSize = True
        Me.SerialNumberLabel.Location = New System.Drawing.Point(8, 160)
        Me.SerialNumberLabel.Name = "SerialNumberLabel"
        Me.SerialNumberLabel.Size = New System.Drawing.Size(73, 13)
        Me.SerialNumberLabel.TabIndex = 0
        Me.SerialNumberLabel.Text = "Serial Number"
        '
        'RequestCodeLabel
        '
        Me.RequestCodeLabel.AutoSize = True
        Me.RequestCodeLabel.Location = New System.Drawing.Point(0, 32)
        Me.RequestCodeLabel.Name = "RequestCodeLabel"
        Me.RequestCodeLabel.Size = New System.Drawing.Size(75, 13)
        Me.RequestCodeLabel.TabIndex = 0
        Me.RequestCodeLabel.Text = " Request Code"
        '
        'RequestCodeTextBox
        '
        Me.RequestCodeTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RequestCodeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequestCodeTextBox.Location = New System.Drawing.Point(88, 32)
        Me.RequestCodeTextBox.Name = "RequestCodeTextBox"
        Me.RequestCodeTextBox.ReadOnly = True
        Me.RequestCodeTextBox.Size = New System.Drawing.Size(303, 20)
        Me.RequestCodeTextBox.TabIndex = 0
        '
        'ActivationCodeLabel
        '
        Me.ActivationCodeLabel.AutoSize = True
        Me.ActivationCodeLabel.Location = New System.Drawing.Point(0, 56)
        Me.ActivationCodeLabel.Name = "ActivationCodeLabel"
        Me.ActivationCodeLabel.Size = New System.Drawing.Size(82, 13)
        Me.ActivationCodeLabel.TabIndex = 0
        Me.ActivationCodeLabel.Text = "Activation Code"
        '
        'OnlineActivationCheckBox
        '
        Me.OnlineActivationCheckBox.AutoSize = True
        Me.OnlineActivationCheckBox.Location = New System.Drawing.Point(16, 184)
        Me.OnlineActivationCheckBox.Name = "OnlineActivationCheckBox"
        Me.OnlineActivationCheckBox.Size = New System.Drawing.Size(106, 17)
        Me.OnlineActivationCheckBox.TabIndex = 8
        Me.OnlineActivationCheckBox.Text = "I'm Online Now"
        Me.OnlineActivationCheckBox.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(407, 304)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 9
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'SerialNumberTextBox
        '
        Me.SerialNumberTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SerialNumberTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialNumberTextBox.Location = New System.Drawing.Point(96, 160)
        Me.SerialNumberTextBox.Mask = "LL-AAAA-####"
        Me.SerialNumberTextBox.Name = "SerialNumberTextBox"
        Me.SerialNumberTextBox.Size = New System.Drawing.Size(303, 20)
        Me.SerialNumberTextBox.TabIndex = 6
        '
        'OfflinePanel
        '
        Me.OfflinePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OfflinePanel.Controls.Add(Me.ActivationCodeTextBox)
        Me.OfflinePanel.Controls.Add(Me.OfflineLinkLabel)
        Me.OfflinePanel.Controls.Add(Me.RequestCodeLabel)
        Me.OfflinePanel.Controls.Add(Me.RequestCodeTextBox)
        Me.OfflinePanel.Controls.Add(Me.ActivationCodeLabel)
        Me.OfflinePanel.Controls.Add(Me.OfflineNoteLabel)
        Me.OfflinePanel.Location = New System.Drawing.Point(8, 208)
        Me.OfflinePanel.Name = "OfflinePanel"
        Me.OfflinePanel.Size = New System.Drawing.Size(399, 88)
        Me.OfflinePanel.TabIndex = 5
        '
        'ActivationCodeTextBox
        '
        Me.ActivationCodeTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActivationCodeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivationCodeTextBox.Location = New System.Drawing.Point(88, 56)
        Me.ActivationCodeTextBox.Mask = "&&&&&&&&-&&&&-&&&&-&&&&-&&&&&&&&"
        Me.ActivationCodeTextBox.Name = "ActivationCodeTextBox"
        Me.ActivationCodeTextBox.Size = New System.Drawing.Size(303, 20)
        Me.ActivationCodeTextBox.TabIndex = 1
        '
        'OfflineLinkLabel
        '
        Me.OfflineLinkLabel.AutoSize = True
        Me.OfflineLinkLabel.Location = New System.Drawing.Point(88, 8)
        Me.OfflineLinkLabel.Name = "OfflineLinkLabel"
        Me.OfflineLinkLabel.Size = New System.Drawing.Size(131, 13)
        Me.OfflineLinkLabel.TabIndex = 2
        Me.OfflineLinkLabel.TabStop = True
        Me.OfflineLinkLabel.Text = "www.vendor.example"
        '
        'OfflineNoteLabel
        '
        Me.OfflineNoteLabel.AutoSize = True
        Me.OfflineNoteLabel.Location = New System.Drawing.Point(0, 8)
        Me.OfflineNoteLabel.Name = "OfflineNoteLabel"
        Me.OfflineNoteLabel.Size = New System.Drawing.Size(60, 13)
        Me.OfflineNoteLabel.TabIndex = 0
        Me.OfflineNoteLabel.Text = "Visit Our To"
        '
        'GetTrialButton
        '
        Me.GetTrialButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetTrialButton.Location = New System.Drawing.Point(407, 160)
        Me.GetTrialButton.Name = "GetTrialButton"
        Me.GetTrialButton.Size = New System.Drawing.Size(72, 23)
        Me.GetTrialButton.TabIndex = 7
        Me.GetTrialButton.Text = "Get Trial"
        Me.GetTrialButton.UseVisualStyleBackColor = True
        '
        'ExistingLicensesButton
        '
        Me.ExistingLicensesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExistingLicensesButton.Location = New System.Drawing.Point(303, 304)
        Me.ExistingLicensesButton.Name = "ExistingLicensesButton"
        Me.ExistingLicensesButton.Size = New System.Drawing.Size(96, 23)
        Me.ExistingLicensesButton.TabIndex = 10
        Me.ExistingLicensesButton.Text = "Get Code"
        Me.ExistingLicensesButton.UseVisualStyleBackColor = True
        '
        'SupportLinkLabel
        '
        Me.SupportLinkLabel.AutoSize = True
        Me.SupportLinkLabel.Location = New System.Drawing.Point(8, 312)
        Me.SupportLinkLabel.Name = "SupportLinkLabel"
        Me.SupportLinkLabel.Size = New System.Drawing.Size(94, 13)
        Me.SupportLinkLabel.TabIndex = 11
        Me.SupportLinkLabel.TabStop = True
        Me.SupportLinkLabel.Text = "View Activated Sites"
        '
        'SupportPanel
        '
        Me.SupportPanel.Controls.Add(Me.SupportTextLabel)
        Me.SupportPanel.Controls.Add(Me.SupportTitleLabel)
        Me.SupportPanel.Location = New System.Drawing.Point(8, 336)
        Me.SupportPanel.Name = "SupportPanel"
        Me.SupportPanel.Size = New System.Drawing.Size(320, 56)
        Me.SupportPanel.TabIndex = 12
        Me.SupportPanel.Visible = False
        '
        'SupportTextLabel
        '
        Me.SupportTextLabel.Location = New System.Drawing.Point(8, 24)
        Me.SupportTextLabel.Name = "SupportTextLabel"
        Me.SupportTextLabel.Size = New System.Drawing.Size(312, 32)
        Me.SupportTextLabel.TabIndex = 1
        Me.SupportTextLabel.Text = "Upgrade to purchased version."
        '
        'SupportTitleLabel
        '
        Me.SupportTitleLabel.AutoSize = True
        Me.SupportTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportTitleLabel.ForeColor = System.Drawing.Color.Red
        Me.SupportTitleLabel.Location = New System.Drawing.Point(8, 8)
        Me.SupportTitleLabel.Name = "SupportTitleLabel"
        Me.SupportTitleLabel.Size = New System.Drawing.Size(157, 13)
        Me.SupportTitleLabel.TabIndex = 0
        Me.SupportTitleLabel.Text = "www.vendor.example"
        '
        'SiteComboBox
        '
        Me.SiteComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SiteComboBox.FormattingEnabled = True
        Me.SiteComboBox.Location = New System.Drawing.Point(96, 128)
        Me.SiteComboBox.Name = "SiteComboBox"
        Me.SiteComboBox.Size = New System.Drawing.Size(303, 21)
        Me.SiteComboBox.TabIndex = 5
        '
        'Register
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 336)
        Me.Controls.Add(Me.SiteComboBox)
        Me.Controls.Add(Me.SupportPanel)
        Me.Controls.Add(Me.ExistingLicensesButton)
        Me.Controls.Add(Me.SupportLinkLabel)
        Me.Controls.Add(Me.GetTrialButton)
        Me.Controls.Add(Me.OfflinePanel)
        Me.Controls.Add(Me.SerialNumberTextBox)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.OnlineActivationCheckBox)
        Me.Controls.Add(Me.SerialNumberLabel)
        Me.Controls.Add(Me.SiteLabel)
        Me.Controls.Add(Me.EmailTextBox)
        Me.Controls.Add(Me.EmailLabel)
        Me.Controls.Add(Me.PhoneTextBox)
        Me.Controls.Add(Me.PhoneLabel)
        Me.Controls.Add(Me.CompanyTextBox)
        Me.Controls.Add(Me.CompanyLabel)
        Me.Controls.Add(Me.LastNameTextBox)
        Me.Controls.Add(Me.LastNameLabel)
        Me.Controls.Add(Me.FirstNameTextBox)
        Me.Controls.Add(Me.FirstNameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        Me.OfflinePanel.ResumeLayout(False)
        Me.OfflinePanel.PerformLayout()
        Me.SupportPanel.ResumeLayout(False)
        Me.SupportPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FirstNameLabel As Label
    Friend WithEvents FirstNameTextBox As TextBox
    Friend WithEvents LastNameLabel As Label
    Friend WithEvents LastNameTextBox As TextBox
    Friend WithEvents CompanyLabel As Label
    Friend WithEvents CompanyTextBox As TextBox
    Friend WithEvents PhoneLabel As Label
    Friend WithEvents PhoneTextBox As TextBox
    Friend WithEvents EmailLabel As Label
    Friend WithEvents EmailTextBox As TextBox
    Friend WithEvents SiteLabel As Label
    Friend WithEvents SerialNumberLabel As Label
    Friend WithEvents RequestCodeLabel As Label
    Friend WithEvents RequestCodeTextBox As TextBox
    Friend WithEvents ActivationCodeLabel As Label
    Friend WithEvents OnlineActivationCheckBox As CheckBox
    Friend WithEvents OKButton As Button
    Friend WithEvents SerialNumberTextBox As MaskedTextBox
    Friend WithEvents OfflinePanel As Panel
    Friend WithEvents OfflineLinkLabel As LinkLabel
    Friend WithEvents OfflineNoteLabel As Label
    Friend WithEvents GetTrialButton As Button
    Friend WithEvents ActivationCodeTextBox As MaskedTextBox
    Friend WithEvents ExistingLicensesButton As Button
    Friend WithEvents SupportLinkLabel As LinkLabel
    Friend WithEvents SupportPanel As Panel
    Friend WithEvents SupportTextLabel As Label
    Friend WithEvents SupportTitleLabel As Label
    Public WithEvents SiteComboBox As ComboBox
End Class
End Namespace
