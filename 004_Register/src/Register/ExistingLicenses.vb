' Lists every license held by the assigned GalderoLicense, one row per license showing its
' product, serial, version, client count, registration date, flags and invalid-license message,
' and colours expired or invalid rows red. Selecting rows enables removal. Confirming deletes each
' selected license's file and closes the form with an OK result.
Namespace Register
Public Class ExistingLicenses

  Public GalderoLicense As GalderoLicense

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

  End Sub

  Private Sub ExistingLicenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' GalderoLicense must be assigned before the form loads; it is read here without a null check.
    For Each l As GalderoLicense.License In GalderoLicense.Licenses
      Dim item As New ListViewItem(l.ProductName)
      item.SubItems.Add(l.SerialNumber)
      item.SubItems.Add(CStr(l.Version))
      item.SubItems.Add(CStr(l.ClientLicenses))
      item.SubItems.Add(l.RegistrationDate.ToShortDateString)
      item.SubItems.Add(CStr(l.Trial))
      item.SubItems.Add(CStr(l.Training))
      item.SubItems.Add(CStr(l.Expired))
      item.SubItems.Add(l.InvalidLicenseMessage)
      ' The row keeps its license object so that removal can find the file to delete.
      item.Tag = l
      If l.Expired OrElse l.InvalidLicense Then
        item.ForeColor = Drawing.Color.Red
      End If
      LicenseListView.Items.Add(item)
    Next

  End Sub

  Private Sub LicenseListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseListView.SelectedIndexChanged
    ' Removal is allowed only while at least one row is selected.
    RemoveButton.Enabled = (LicenseListView.SelectedItems.Count <> 0)
  End Sub

  Private Sub RemoveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click

    Try
      If MsgBox(My.Resources.Names.ConfirmDeleteLicense, vbQuestion Or vbOKCancel) = vbOK Then
        For Each item As ListViewItem In LicenseListView.SelectedItems
          ' If a delete throws, the loop stops, files already deleted stay deleted, and the form
          ' stays open showing the error.
          System.IO.File.Delete(CType(item.Tag, GalderoLicense.License).Filename)
        Next
        ' The result is OK only after every selected file was deleted.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
      End If
    Catch ex As Exception
      MsgBox(ex.Message, vbExclamation Or vbOKOnly)
    End Try

  End Sub

  Private Sub HeaderPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles HeaderPanel.Paint

  End Sub
End Class
End Namespace
