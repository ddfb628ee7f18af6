Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary

Namespace DataAccess
Module FileSerializer
    ''' <summary>
    ''' Save Dictionary(Of String, String) to an xml file
    ''' </summary>
    ''' <param name="items">Items to serialize</param>
    ''' <param name="strFilename">Filename</param>
    Public Sub SaveDictionaryToXmlFile(ByVal items As Dictionary(Of String, String), ByVal strFilename As String)
        Dim doc As New Xml.XmlDocument
        doc.LoadXml(da.LocalizedStrings.Bk())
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
    ''' Load a Dictionary(Of String, String) from an xml file
    ''' </summary>
    ''' <param name="xmlToProcess">Filename to read</param>
    ''' <returns>New dictionary</returns>
    Public Function LoadDictionaryFromFile(ByVal xmlToProcess As String) As Dictionary(Of String, String)
        Dim doc As New Xml.XmlDocument
        Dim node As Xml.XmlElement
        Dim items As New Dictionary(Of String, String)
        doc.XmlResolver = Nothing
        doc.Load(xmlToProcess)
        For Each node In doc.DocumentElement.ChildNodes
            items(node.Name) = node.InnerText
        Next
        Return items
    End Function
    ''' <summary>
    ''' Serialize a Dictionary(Of String, String) to an xml string
    ''' </summary>
    ''' <param name="items">Items to serialize</param>
    ''' <returns>xml string</returns>
    Public Function DictionaryToXmlString(ByVal items As Dictionary(Of String, String)) As String
        Dim doc As Xml.XmlDocument = XmlHelper.ToXmlDocument(items)
        Dim stringWriter As New StringWriter
        Dim xmlWriter As New Xml.XmlTextWriter(stringWriter)
        doc.WriteTo(xmlWriter)
        xmlWriter.Close()
        Dim xmlString As String = stringWriter.ToString()
        stringWriter.Close()
        Return xmlString
    End Function
    ''' <summary>
    ''' Deserialize an xml string to a Dictionary(Of String, String)
    ''' </summary>
    ''' <param name="xmlDocument">xml string</param>
    ''' <returns>New dictionary</returns>
    Public Function ParseDictionaryFromXml(ByVal xmlDocument As String) As Generic.Dictionary(Of String, String)
        Dim doc As New Xml.XmlDocument
        Dim node As Xml.XmlElement
        Dim items As New Generic.Dictionary(Of String, String)
        doc.XmlResolver = Nothing
        Using xmlSReader As New IO.StringReader(xmlDocument)
            doc.Load(xmlSReader)
            xmlSReader.Close()
        End Using
        For Each node In doc.DocumentElement.ChildNodes
            items(node.Name) = node.InnerText
        Next
        Return items
    End Function
    ''' <summary>
    ''' Serialize the given object to the filename specified
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="filename"></param>
    Sub SerializeBinaryToFile(ByVal obj As Object, ByVal filename As String)
        Dim formatter As New BinaryFormatter
        Dim stream As FileStream
        Try
            stream = New FileStream(filename, FileMode.Create,
                FileAccess.Write, FileShare.Read)
            formatter.Serialize(stream, obj)
            stream.Close()
        Catch ex As Exception
            If Not (stream Is Nothing) Then
                stream.Close()
            End If
            Throw New Exception(da.LocalizedStrings.BL() + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deserialize the given filename as an object
    ''' </summary>
    ''' <param name="filename">Filename to deserialize</param>
    ''' <param name="defaultObject">an optional default object to use if the file does not exist</param>
    ''' <returns>Deserialized object or default object if the file does not exist</returns>
    Function DeserializeBinaryFromFile(ByVal filename As String, Optional ByVal defaultObject As Object = Nothing) As Object
        Dim stream As FileStream
        Try
            If IO.File.Exists(filename) Then
                stream = New FileStream(filename, FileMode.Open,
                    FileAccess.Read, FileShare.ReadWrite)
                Dim formatter As New BinaryFormatter With {.Binder = New PlainValuesBinder}
                Dim obj As Object
                obj = formatter.Deserialize(stream)
                stream.Close()
                Return obj
            Else
                Return defaultObject
            End If
        Catch ex As Exception
            If Not (stream Is Nothing) Then
                stream.Close()
            End If
            Throw New Exception(da.LocalizedStrings.BL() + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Serialize the given object to the filename specified
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="ObjectType"></param>
    ''' <param name="filename"></param>
    Sub SerializeXmlToFile(ByVal obj As Object, ByVal ObjectType As Type, ByVal filename As String)
        Dim formatter As New XmlSerializer(ObjectType)
        Dim stream As FileStream
        Try
            stream = New FileStream(filename, FileMode.Create,
                FileAccess.Write, FileShare.Read)
            formatter.Serialize(stream, obj)
            stream.Close()
        Catch ex As Exception
            If Not (stream Is Nothing) Then
                stream.Close()
            End If
            Throw New Exception(da.LocalizedStrings.BL() + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deserialize the given filename as an object
    ''' </summary>
    ''' <param name="filename">Filename to deserialize</param>
    ''' <param name="ObjectType">Type of object to deserialize</param>
    ''' <param name="defaultObject">an optional default object to use if the file does not exist</param>
    ''' <returns>Deserialized object or default object if the file does not exist</returns>
    Function DeserializeXmlFromFile(ByVal filename As String, ByVal ObjectType As Type, Optional ByVal defaultObject As Object = Nothing) As Object
        Dim stream As FileStream
        Try
            If IO.File.Exists(filename) Then
                stream = New FileStream(filename, FileMode.Open,
                    FileAccess.Read, FileShare.ReadWrite)
                Dim formatter As New XmlSerializer(ObjectType)
                Dim obj As Object
                obj = formatter.Deserialize(stream)
                stream.Close()
                Return obj
            Else
                Return defaultObject
            End If
        Catch ex As Exception
            If Not (stream Is Nothing) Then
                stream.Close()
            End If
            Throw New Exception(da.LocalizedStrings.BL() + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Serialize to an xml string from object
    ''' </summary>
    ''' <typeparam name="T">Type of object to serialize to the string</typeparam>
    ''' <param name="obj">Object to serialize</param>
    ''' <returns>xml string</returns>
    Function SerializeToXmlString(Of T)(ByVal obj As Object) As String

        Dim xmlserializer As New Xml.Serialization.XmlSerializer(GetType(T))

        Using memoryStream As New MemoryStream()

            xmlserializer.Serialize(memoryStream, obj)
            memoryStream.Flush()
            memoryStream.Seek(0, SeekOrigin.Begin)

            Using streamReader As New StreamReader(memoryStream)
                Return streamReader.ReadToEnd()
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Deserialize from a Xml string to a given object
    ''' </summary>
    ''' <typeparam name="T">type of object to return</typeparam>
    ''' <param name="xmlString">xml string</param>
    ''' <returns>Object of given type</returns>
    Function DeserializeFromXmlString(Of T)(ByVal xmlString As String) As T
        Dim xmlserializer As New Xml.Serialization.XmlSerializer(GetType(T))
        Using s As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(xmlString))
            Return xmlserializer.Deserialize(s)
        End Using
    End Function
End Module
End Namespace
