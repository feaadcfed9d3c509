' Serializable attachment record whose auto-properties start non-null, so reads need no null check
' unless Nothing is assigned later.
Imports System
Imports System.Xml.Serialization
Imports Elsazo.Core

<Serializable()>
Public Class AttachmentProperties
    Public Property ArticleGUID As Guid = New Guid
    Public Property AttachmentName As String = ""
    Public Property Culture As String = ""
    Public Property Properties As String = ""
End Class
