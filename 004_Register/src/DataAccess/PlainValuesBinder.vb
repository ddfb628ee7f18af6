Imports System.Runtime.Serialization

Namespace DataAccess
''' <summary>
''' Lets the binary formatter build only plain values (numbers, strings, dates and arrays of
''' them), the kind the settings store, so bytes altered by someone else cannot make it build
''' and run any other type.
''' </summary>
Friend Class PlainValuesBinder
    Inherits SerializationBinder

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        Dim Found As Type = Type.GetType(typeName & ", " & assemblyName)
        Dim Element As Type = If(Found IsNot Nothing AndAlso Found.IsArray, Found.GetElementType, Found)
        If Element IsNot Nothing AndAlso Type.GetTypeCode(Element) <> TypeCode.Object Then Return Found
        Throw New SerializationException(typeName)
    End Function
End Class
End Namespace
