<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ASPNetLogon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ASPNetLogon))
        Me.WindowsUserLabel = New System.Windows.Forms.Label()
        Me.WindowsPasswordLabel = New System.Windows.Forms.Label()
        Me.WindowsUserTextBox = New System.Windows.Forms.TextBox()
        Me.WindowsPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.ServiceController1 = New System.ServiceProcess.ServiceController()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IISAppLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.TestButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SQLServerLabel = New System.Windows.Forms.Label()
        Me.BuiltinRadio = New System.Windows.Forms.RadioButton()
        Me.UserRadio = New System.Windows.Forms.RadioButton()
        Me.DefaultAppPoolRadio = New System.Windows.Forms.RadioButton()
        Me.BuiltinComboBox = New System.Windows.Forms.ComboBox()
        Me.IISAppFindProgress = New System.Windows.Forms.ProgressBar()
        Me.CreateButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WindowsUserLabel
        '
        Me.WindowsUserLabel.AutoSize = True
        Me.WindowsUserLabel.Location = New System.Drawing.Point(8, 144)
        Me.WindowsUserLabel.Name = "WindowsUserLabel"
        Me.WindowsUserLabel.Size = New System.Drawing.Size(79, 13)
        Me.WindowsUserLabel.TabIndex = 0
        Me.WindowsUserLabel.Text = "Windows User:"
        '
        'WindowsPasswordLabel
        '
        Me.WindowsPasswordLabel.AutoSize = True
        Me.WindowsPasswordLabel.Location = New System.Drawing.Point(8, 168)
        Me.WindowsPasswordLabel.Name = "WindowsPasswordLabel"
        Me.WindowsPasswordLabel.Size = New System.Drawing.Size(103, 13)
        Me.WindowsPasswordLabel.TabIndex = 0
        Me.WindowsPasswordLabel.Text = "Windows Password:"
        '
        'WindowsUserTextBox
        '
        Me.WindowsUserTextBox.Location = New System.Drawing.Point(120, 144)
        Me.WindowsUserTextBox.Name = "WindowsUserTextBox"
        Me.WindowsUserTextBox.Size = New System.Drawing.Size(136, 20)
        Me.WindowsUserTextBox.TabIndex = 0
        '
        'WindowsPasswordTextBox
        '
        Me.WindowsPasswordTextBox.Location = New System.Drawing.Point(120, 168)
        Me.WindowsPasswordTextBox.Name = "WindowsPasswordTextBox"
        Me.WindowsPasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.WindowsPasswordTextBox.Size = New System.Drawing.Size(136, 20)
        Me.WindowsPasswordTextBox.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "IIS Application:"
        '
        'IISAppLabel
        '
        Me.IISAppLabel.AutoSize = True
        Me.IISAppLabel.Location = New System.Drawing.Point(120, 16)
        Me.IISAppLabel.Name = "IISAppLabel"
        Me.IISAppLabel.Size = New System.Drawing.Size(13, 13)
        Me.IISAppLabel.TabIndex = 0
        Me.IISAppLabel.Text = "?"
        '
        'SaveButton
        '
        Me.SaveButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SaveButton.Location = New System.Drawing.Point(264, 200)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'TestButton
        '
        Me.TestButton.Location = New System.Drawing.Point(184, 200)
        Me.TestButton.Name = "TestButton"
        Me.TestButton.Size = New System.Drawing.Size(75, 23)
        Me.TestButton.TabIndex = 2
        Me.TestButton.Text = "Test"
        Me.TestButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "SQL Server:"
        '
        'SQLServerLabel
        '
        Me.SQLServerLabel.AutoSize = True
        Me.SQLServerLabel.Location = New System.Drawing.Point(120, 40)
        Me.SQLServerLabel.Name = "SQLServerLabel"
        Me.SQLServerLabel.Size = New System.Drawing.Size(13, 13)
        Me.SQLServerLabel.TabIndex = 0
        Me.SQLServerLabel.Text = "?"
        '
        'BuiltinRadio
        '
        Me.BuiltinRadio.AutoSize = True
        Me.BuiltinRadio.Location = New System.Drawing.Point(8, 72)
        Me.BuiltinRadio.Name = "BuiltinRadio"
        Me.BuiltinRadio.Size = New System.Drawing.Size(56, 17)
        Me.BuiltinRadio.TabIndex = 4
        Me.BuiltinRadio.TabStop = True
        Me.BuiltinRadio.Text = "Builtin:"
        Me.BuiltinRadio.UseVisualStyleBackColor = True
        '
        'UserRadio
        '
        Me.UserRadio.AutoSize = True
        Me.UserRadio.Location = New System.Drawing.Point(8, 120)
        Me.UserRadio.Name = "UserRadio"
        Me.UserRadio.Size = New System.Drawing.Size(47, 17)
        Me.UserRadio.TabIndex = 4
        Me.UserRadio.TabStop = True
        Me.UserRadio.Text = "User"
        Me.UserRadio.UseVisualStyleBackColor = True
        '
        'DefaultAppPoolRadio
        '
        Me.DefaultAppPoolRadio.AutoSize = True
        Me.DefaultAppPoolRadio.Location = New System.Drawing.Point(8, 96)
        Me.DefaultAppPoolRadio.Name = "DefaultAppPoolRadio"
        Me.DefaultAppPoolRadio.Size = New System.Drawing.Size(105, 17)
        Me.DefaultAppPoolRadio.TabIndex = 4
        Me.DefaultAppPoolRadio.TabStop = True
        Me.DefaultAppPoolRadio.Text = "Default App Pool"
        Me.DefaultAppPoolRadio.UseVisualStyleBackColor = True
        '
        'BuiltinComboBox
        '
        Me.BuiltinComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BuiltinComboBox.FormattingEnabled = True
        Me.BuiltinComboBox.Items.AddRange(New Object() {"LocalSystem", "LocalService", "NetworkService", "SpecificUser", "ApplicationPoolIdentity"})
        Me.BuiltinComboBox.Location = New System.Drawing.Point(120, 72)
        Me.BuiltinComboBox.Name = "BuiltinComboBox"
        Me.BuiltinComboBox.Size = New System.Drawing.Size(216, 21)
        Me.BuiltinComboBox.TabIndex = 5
        '
        'IISAppFindProgress
        '
        Me.IISAppFindProgress.Location = New System.Drawing.Point(120, 16)
        Me.IISAppFindProgress.Maximum = 20
        Me.IISAppFindProgress.Name = "IISAppFindProgress"
        Me.IISAppFindProgress.Size = New System.Drawing.Size(216, 16)
        Me.IISAppFindProgress.TabIndex = 6
        '
        'CreateButton
        '
        Me.CreateButton.Enabled = False
        Me.CreateButton.Location = New System.Drawing.Point(264, 144)
        Me.CreateButton.Name = "CreateButton"
        Me.CreateButton.Size = New System.Drawing.Size(75, 23)
        Me.CreateButton.TabIndex = 7
        Me.CreateButton.Text = "Create"
        Me.CreateButton.UseVisualStyleBackColor = True
        '
        'ASPNetLogon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.SaveButton
        Me.ClientSize = New System.Drawing.Size(345, 230)
        Me.Controls.Add(Me.CreateButton)
        Me.Controls.Add(Me.IISAppFindProgress)
        Me.Controls.Add(Me.BuiltinComboBox)
        Me.Controls.Add(Me.UserRadio)
        Me.Controls.Add(Me.DefaultAppPoolRadio)
        Me.Controls.Add(Me.BuiltinRadio)
        Me.Controls.Add(Me.TestButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.WindowsPasswordTextBox)
        Me.Controls.Add(Me.WindowsUserTextBox)
        Me.Controls.Add(Me.WindowsPasswordLabel)
        Me.Controls.Add(Me.SQLServerLabel)
        Me.Controls.Add(Me.IISAppLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.WindowsUserLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ASPNetLogon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configure ASP.NET Permissions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WindowsUserLabel As System.Windows.Forms.Label
    Friend WithEvents WindowsPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents WindowsUserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WindowsPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ServiceController1 As System.ServiceProcess.ServiceController
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IISAppLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents TestButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SQLServerLabel As System.Windows.Forms.Label
    Friend WithEvents BuiltinRadio As RadioButton
    Friend WithEvents UserRadio As RadioButton
    Friend WithEvents DefaultAppPoolRadio As RadioButton
    Friend WithEvents BuiltinComboBox As ComboBox
    Friend WithEvents IISAppFindProgress As ProgressBar
    Friend WithEvents CreateButton As Button
End Class
