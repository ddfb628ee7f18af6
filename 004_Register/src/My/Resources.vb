' Holds fixed texts as compile-time members. The site list is a ReadOnly field with one "id%name"
' entry per line. Names holds the existing licences dialog's captions and column headings,
' together with the identifiers of its controls.
Namespace My.Resources
    Friend Module Resources
        ''' <summary>The site list, one "id%name" a line. It ships empty.</summary>
        Friend ReadOnly base_identifiers As String = ""
    End Module

    ''' <summary>Texts of the Existing licences dialog.</summary>
    Friend Module Names
        Friend Const ConfirmDeleteLicense As String = "Delete the selected licenses?"
        Friend Const Titillium_Regular As String = "Titillium"
        ''' <summary>
        ''' ExistingLicensesListView, Panel1, RemoveButton and ExistingLicenses each hold their own
        ''' member name as their value. The other members of Names hold display text.
        ''' </summary>
        Friend Const ExistingLicensesListView As String = "ExistingLicensesListView"
        Friend Const ProductName As String = "Product Name"
        Friend Const SerialNumber As String = "Serial Number"
        Friend Const Version As String = "Version"
        Friend Const ClientLicenses As String = "Client Licenses"
        Friend Const RegistrationDate As String = "Registration Date"
        Friend Const Trial As String = "Trial"
        Friend Const Training As String = "Training"
        Friend Const Expired As String = "Expired"
        Friend Const InvalidLicense As String = "Invalid License"
        Friend Const Panel1 As String = "Panel1"
        Friend Const RemoveButton As String = "RemoveButton"
        Friend Const Remove As String = "Remove"
        Friend Const ExistingLicenses As String = "ExistingLicenses"
        Friend Const Existing_Licenses As String = "Existing Licenses"
    End Module
End Namespace
