''' <summary>
''' Holds a document number as a String. DocumentType is a Byte here, unlike the Int32 DocumentType
''' in the document settings class.
''' </summary>
Public Class EntityDocumentSettingReturnedNumber
#Region "properties"
    Public Property ID As Int32
    Public Property Entity As String
    Public Property DocumentType As Byte
    Public Property DocumentNumber As String
    Public Property TS As Date
    Public Property AccountIDs As String
#End Region
End Class
