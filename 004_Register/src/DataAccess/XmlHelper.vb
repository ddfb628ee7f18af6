Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary

Namespace DataAccess
Module XmlHelper
    ''' <summary>
    ''' Format the xml string. If the format fails returns the unformatted XML
    ''' </summary>
    ''' <param name="xmlString">String to format</param>
    ''' <returns>Formatted XML or the original text</returns>
    Public Function FormatXml(ByVal xmlString As String) As String
        Try
            Dim doc As New Xml.XmlDocument
            doc.XmlResolver = Nothing
            doc.Load(New StringReader(xmlString))
            Dim stringSB As New System.Text.StringBuilder

            Using tempWriter As New Xml.XmlTextWriter(New IO.StringWriter(stringSB))
                tempWriter.Formatting = Xml.Formatting.Indented
                tempWriter.Indentation = 4
                doc.Save(tempWriter)
            End Using
            Return stringSB.ToString

        Catch ex As Exception
            Return xmlString
        End Try
    End Function
    ''' <summary>
    ''' Save hashtable of settings to an XML file
    ''' </summary>
    Public Sub SaveHashtableToXml(ByVal items As Hashtable, ByVal strFilename As String)
        Dim doc As New Xml.XmlDocument
        doc.LoadXml(da.LocalizedStrings.BK())
        Dim element As Xml.XmlElement
        Dim strKey As String
        For Each strKey In items.Keys
            element = doc.CreateElement(strKey)
            element.InnerText = items(strKey)
            doc.DocumentElement.AppendChild(element)
        Next
        doc.Save(strFilename)

    End Sub

    ''' <summary>
    ''' Serialize the given dictionary to an XmlDocument, one element per key
    ''' </summary>
    Public Function ToXmlDocument(ByVal items As Generic.Dictionary(Of String, String)) As Xml.XmlDocument
        Dim doc As New Xml.XmlDocument
        doc.LoadXml(da.LocalizedStrings.Bk())
        Dim element As Xml.XmlElement
        Dim strKey As String
        For Each strKey In items.Keys
            element = doc.CreateElement(strKey)
            element.InnerText = items(strKey)
            doc.DocumentElement.AppendChild(element)
        Next
        Return doc

    End Function
    ''' <summary>
    ''' Load settings from an XML file into a hashtable
    ''' </summary>
    Public Function LoadHashtableFromFile(ByVal xmlToProcess As String) As Hashtable
        Dim doc As New Xml.XmlDocument
        Dim node As Xml.XmlElement
        Dim items As New Hashtable
        doc.XmlResolver = Nothing
        doc.Load(xmlToProcess)
        For Each node In doc.DocumentElement.ChildNodes
            items(node.Name) = node.InnerText
        Next
        Return items
    End Function
    ''' <summary>
    ''' Loads a hashtable from the given stream
    ''' </summary>
    Public Function LoadHashtableFromStream(ByVal xmlStream As Stream) As Hashtable
        Dim doc As New Xml.XmlDocument
        Dim node As Xml.XmlElement
        Dim items As New Hashtable
        doc.XmlResolver = Nothing
        doc.Load(xmlStream)
        For Each node In doc.DocumentElement.ChildNodes
            items(node.Name) = node.InnerText
        Next
        Return items
    End Function
    ''' <summary>
    ''' Returns true if the inner text of the element can be read, false otherwise
    ''' </summary>
    Public Function CanReadInnerText(ByVal SerializationNode As Xml.XmlElement) As Boolean
        Dim testInnerTextValue As String

        Try
            testInnerTextValue = SerializationNode.InnerText
            Return True
        Catch
            Return False
        End Try

    End Function
End Module
End Namespace
