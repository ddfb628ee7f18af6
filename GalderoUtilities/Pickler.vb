' Saves a string dictionary as an indented XML file and loads it back. The file has a Settings
' root with one Setting element per pair. A Nothing value is written by leaving out the Value
' attribute, and loading turns the missing attribute back into Nothing. This keeps Nothing and
' empty strings apart across a save and load.
Imports System.Xml

''' <summary>
''' A dictionary of strings to and from an XML file: one Setting element, with Key and Value, a pair.
''' </summary>
Public Class Pickler
    Public Shared Function XmlToDictionary(ByVal FileName As String) As Dictionary(Of String, String)
        Dim Result As New Dictionary(Of String, String)
        Dim Doc As New XmlDocument
        Doc.Load(FileName)
        ' SelectNodes("Setting") matches only direct children of the root, whatever the root
        ' element is named.
        For Each Node As XmlElement In Doc.DocumentElement.SelectNodes("Setting")
            ' When a Key is repeated, the later element's value overwrites the earlier one.
            Result(Node.GetAttribute("Key")) = If(Node.HasAttribute("Value"), Node.GetAttribute("Value"), Nothing)
        Next
        Return Result
    End Function

    Public Shared Sub DictionaryToXml(ByVal Dictionary As Dictionary(Of String, String), ByVal FileName As String)
        Dim Settings As New XmlWriterSettings With {.Indent = True}
        Using Writer As XmlWriter = XmlWriter.Create(FileName, Settings)
            Writer.WriteStartElement("Settings")
            For Each kvp As KeyValuePair(Of String, String) In Dictionary
                Writer.WriteStartElement("Setting")
                Writer.WriteAttributeString("Key", kvp.Key)
                If kvp.Value IsNot Nothing Then Writer.WriteAttributeString("Value", kvp.Value)
                Writer.WriteEndElement()
            Next
            Writer.WriteEndElement()
        End Using
    End Sub
End Class
