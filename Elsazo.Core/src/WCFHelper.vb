' Converts objects to and from data-contract XML strings, using UTF-8 at both ends.
Imports System.IO
Imports System.ServiceModel
Imports System.Runtime.Serialization

Public Class WCFHelper

    Public Shared Function Serialize(Of t)(Item As t) As String
        Dim Serializer As New DataContractSerializer(GetType(t))
        Dim MemoryStream As New IO.MemoryStream
        Dim xml As String = String.Empty

        Serializer.WriteObject(MemoryStream, Item)
        xml = System.Text.Encoding.UTF8.GetString(MemoryStream.ToArray)

        Dim d As New Xml.XmlDocument
        d.LoadXml(xml)
        ' Removes the root's attributes, including its namespace declarations, so the root of the
        ' returned XML has no attributes.
        d.DocumentElement.RemoveAllAttributes()
        xml = d.OuterXml

        'reset memory stream
        MemoryStream = Nothing

        Return xml
    End Function

    Public Shared Function DeSerialize(Of t)(Item As String) As t
        Dim Deserializer As New DataContractSerializer(GetType(t))
        ' Encodes the string back to UTF-8 bytes, matching how Serialize decoded the stream.
        Dim MemoryStream As New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(Item))
        Dim Result As Object = Deserializer.ReadObject(MemoryStream)

        'reset memory stream
        MemoryStream = Nothing

        Return CType(Result, t)

    End Function
End Class
