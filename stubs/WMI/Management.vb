' STAND-IN for the members of System.Management (WMI) that 004 Register calls. Mono's
' System.Management throws NotImplementedException; this one is compiled into App instead and
' finds no instances, so GalderoLicense.GetRequestCode falls back to the computer name.
Imports System.Collections.Generic

Namespace System.Management
    Friend Class ManagementClass
        Public Sub New(path As String)
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection
        End Function
    End Class

    Friend Class ManagementObjectCollection
        Inherits List(Of ManagementBaseObject)
    End Class

    Friend Class ManagementBaseObject
        Public ReadOnly Properties As New Dictionary(Of String, PropertyData)
    End Class

    Friend Class PropertyData
        Public Value As Object
    End Class
End Namespace
