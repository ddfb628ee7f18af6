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
            Dim xxml As New Xml.XmlDocument
            xxml.XmlResolver = Nothing
            xxml.Load(New StringReader(xmlString))
            Dim stringSB As New System.Text.StringBuilder

            Using tempWriter As New Xml.XmlTextWriter(New IO.StringWriter(stringSB))
                tempWriter.Formatting = Xml.Formatting.Indented
                tempWriter.Indentation = 4
                xxml.Save(tempWriter)
            End Using
            Return stringSB.ToString

        Catch ex As Exception
            Return xmlString
        End Try
    End Function
    ''' <summary>
    ''' Save hashtable of settings to an XML file
    ''' </summary>
    Public Sub SaveHashtableToXml(ByVal organice As Hashtable, ByVal strFilename As String)
        Dim xxml As New Xml.XmlDocument
        xxml.LoadXml(da.LocalizedStrings.BK())
        Dim element As Xml.XmlElement
        Dim strKey As String
        For Each strKey In organice.Keys
            element = xxml.CreateElement(strKey)
            element.InnerText = organice(strKey)
            xxml.DocumentElement.AppendChild(element)
        Next
        xxml.Save(strFilename)

    End Sub

    ''' <summary>
    ''' Serialize the given dictionary to an XmlDocument, one element per key
    ''' </summary>
    Public Function ToXmlDocument(ByVal organice As Generic.Dictionary(Of String, String)) As Xml.XmlDocument
        Dim xxml As New Xml.XmlDocument
        xxml.LoadXml(da.LocalizedStrings.Bk())
        Dim element As Xml.XmlElement
        Dim strKey As String
        For Each strKey In organice.Keys
            element = xxml.CreateElement(strKey)
            element.InnerText = organice(strKey)
            xxml.DocumentElement.AppendChild(element)
        Next
        Return xxml

    End Function
    ''' <summary>
    ''' Load settings from an XML file into a hashtable
    ''' </summary>
    Public Function LoadHashtableFromFile(ByVal xmlToProcess As String) As Hashtable
        Dim xxml As New Xml.XmlDocument
        Dim node As Xml.XmlElement
        Dim organice As New Hashtable
        xxml.XmlResolver = Nothing
        xxml.Load(xmlToProcess)
        For Each node In xxml.DocumentElement.ChildNodes
            organice(node.Name) = node.InnerText
        Next
        Return organice
    End Function
    ''' <summary>
    ''' Loads a hashtable from the given stream
    ''' </summary>
    Public Function LoadHashtableFromStream(ByVal xmlStream As Stream) As Hashtable
        Dim xxml As New Xml.XmlDocument
        Dim node As Xml.XmlElement
        Dim organice As New Hashtable
        xxml.XmlResolver = Nothing
        xxml.Load(xmlStream)
        For Each node In xxml.DocumentElement.ChildNodes
            organice(node.Name) = node.InnerText
        Next
        Return organice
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
