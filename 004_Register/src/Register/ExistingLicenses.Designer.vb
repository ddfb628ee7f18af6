Namespace Register
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExistingLicenses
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
        Me.LicenseListView = New System.Windows.Forms.ListView()
        Me.ProductColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SerialNumberColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VersionColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ClientLicensesColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TrialColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TrainingColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RegistrationDateColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ExpiredColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.InvalidLicenseColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.HeaderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'LicenseListView
        '
        Me.LicenseListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProductColumn, Me.SerialNumberColumn, Me.VersionColumn, Me.ClientLicensesColumn, Me.RegistrationDateColumn, Me.TrialColumn, Me.TrainingColumn, Me.ExpiredColumn, Me.InvalidLicenseColumn})
        Me.LicenseListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicenseListView.Font = New System.Drawing.Font(My.Resources.Names.Titillium_Regular, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseListView.FullRowSelect = True
        Me.LicenseListView.HideSelection = False
        Me.LicenseListView.Location = New System.Drawing.Point(0, 40)
        Me.LicenseListView.Name = My.Resources.Names.ExistingLicensesListView
        Me.LicenseListView.Size = New System.Drawing.Size(873, 409)
        Me.LicenseListView.TabIndex = 0
        Me.LicenseListView.UseCompatibleStateImageBehavior = False
        Me.LicenseListView.View = System.Windows.Forms.View.Details
        '
        'ProductColumn
        '
        Me.ProductColumn.Text = My.Resources.Names.ProductName
        Me.ProductColumn.Width = 200
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.Text = My.Resources.Names.SerialNumber
        Me.SerialNumberColumn.Width = 150
        '
        'VersionColumn
        '
        Me.VersionColumn.Text = My.Resources.Names.Version
        Me.VersionColumn.Width = 70
        '
        'ClientLicensesColumn
        '
        Me.ClientLicensesColumn.Text = My.Resources.Names.ClientLicenses
        Me.ClientLicensesColumn.Width = 82
        '
        'TrialColumn
        '
        Me.TrialColumn.Text = My.Resources.Names.Trial
        '
        'TrainingColumn
        '
        Me.TrainingColumn.Text = My.Resources.Names.Training
        Me.TrainingColumn.Width = 80
        '
        'RegistrationDateColumn
        '
        Me.RegistrationDateColumn.Text = My.Resources.Names.RegistrationDate
        Me.RegistrationDateColumn.Width = 70
        '
        'ExpiredColumn
        '
        Me.ExpiredColumn.Text = My.Resources.Names.Expired
        Me.ExpiredColumn.Width = 81
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.RemoveButton)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = My.Resources.Names.Panel1
        Me.HeaderPanel.Size = New System.Drawing.Size(873, 40)
        Me.HeaderPanel.TabIndex = 1
        '
        'RemoveButton
        '
        Me.RemoveButton.Enabled = False
        Me.RemoveButton.Location = New System.Drawing.Point(8, 8)
        Me.RemoveButton.Name = My.Resources.Names.RemoveButton
        Me.RemoveButton.Size = New System.Drawing.Size(75, 23)
        Me.RemoveButton.TabIndex = 0
        Me.RemoveButton.Text = My.Resources.Names.Remove
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'InvalidLicenseColumn
        '
        Me.InvalidLicenseColumn.Text = My.Resources.Names.InvalidLicense
        Me.InvalidLicenseColumn.Width = 40
        '
        'ExistingLicenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 449)
        Me.Controls.Add(Me.LicenseListView)
        Me.Controls.Add(Me.HeaderPanel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = My.Resources.Names.ExistingLicenses
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = My.Resources.Names.Existing_Licenses
        Me.TopMost = True
        Me.HeaderPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LicenseListView As System.Windows.Forms.ListView
    Friend WithEvents ProductColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents SerialNumberColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClientLicensesColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TrialColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents VersionColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents TrainingColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents RegistrationDateColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExpiredColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents InvalidLicenseColumn As System.Windows.Forms.ColumnHeader
End Class
End Namespace
