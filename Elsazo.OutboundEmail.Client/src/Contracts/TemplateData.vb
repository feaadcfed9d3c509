' Serializable template request data: a Guid, a string array of parameters, an XML string and a
' TemplateTypeEnum value. All four are plain settable fields with no validation, and the enum type
' comes from the imported Enums namespace.
Imports Elsazo.OutboundEmail.Client.Enums

Namespace Contracts
<System.Runtime.Serialization.DataContract()> _
Public Class TemplateData

    ''' <summary>
    ''' New Guid yields the default Guid value. Parameters stays Nothing, XMLData starts empty and
    ''' TemplateType starts as NotSpecfied.
    ''' </summary>
    Public Sub New()
        _Guid = New Guid
        _Parameters = Nothing
        _XMLData = String.Empty
        _TemplateType = TemplateTypeEnum.NotSpecfied
    End Sub

    ''' <summary>
    ''' Stores the arguments as given, and the Parameters array is kept by reference, not copied.
    ''' </summary>
    Public Sub New(ByVal Guid As Guid, ByVal Parameters As String(), ByVal XMLData As String, ByVal TemplateType As TemplateTypeEnum)
        _Guid = Guid
        _Parameters = Parameters
        _XMLData = XMLData
        _TemplateType = TemplateType
    End Sub

    Private _Guid As Guid

    <System.Runtime.Serialization.DataMember()> _
    Public Property Guid() As Guid
        Get
            Return _Guid
        End Get
        Set(ByVal value As Guid)
            _Guid = value
        End Set
    End Property


    Private _Parameters As String()

    <System.Runtime.Serialization.DataMember()> _
   Public Property Parameters() As String()
        Get
            Return _Parameters
        End Get
        Set(ByVal value As String())
            _Parameters = value
        End Set
    End Property


    ''' <summary>
    ''' Held as raw text, with no XML parsing or well-formedness check here.
    ''' </summary>
    Private _XMLData As String

    <System.Runtime.Serialization.DataMember()> _
    Public Property XMLData() As String
        Get
            Return _XMLData
        End Get
        Set(ByVal value As String)
            _XMLData = value
        End Set
    End Property


    Private _TemplateType As TemplateTypeEnum
    <System.Runtime.Serialization.DataMember()> _
    Public Property TemplateType() As TemplateTypeEnum
        Get
            Return _TemplateType
        End Get
        Set(ByVal value As TemplateTypeEnum)
            _TemplateType = value
        End Set
    End Property
End Class
End Namespace
