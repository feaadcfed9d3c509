' Declares a WCF data contract for one failure record: Integer Id, DocumentId and
' SessionDetailsId, a Final flag, HAWBIds and Error as strings, a TS timestamp, CreatedBy and a
' Byte Status. Every property is a plain get/set over its private field with no checks, and
' DataContractSerializer writes only the DataMember-marked properties, so the backing fields never
' appear on the wire.
Imports Elsazo.Core.Contracts
Imports System.ServiceModel
Imports System.Runtime.Serialization

<DataContract( _
	Namespace:="Elsazo.AlbeRel.ExpAcc.Contracts")> _
Public Class DocumentFailure
    Private _Id As Integer
    <DataMember()> _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            Me._Id = value
        End Set
    End Property

    Private _DocumentId As Integer
    <DataMember()> _
    Public Property DocumentId() As Integer
        Get
            Return Me._DocumentId
        End Get
        Set(ByVal value As Integer)
            Me._DocumentId = value
        End Set
    End Property


    Private _Final As Boolean
    <DataMember()> _
    Public Property Final() As Boolean
        Get
            Return Me._Final
        End Get
        Set(ByVal value As Boolean)
            Me._Final = value
        End Set
    End Property

    Private _SessionDetailsId As Integer
    <DataMember()> _
    Public Property SessionDetailsId As Integer
        Get
            Return Me._SessionDetailsId
        End Get
        Set(value As Integer)
            Me._SessionDetailsId = value
        End Set
    End Property

    ''' <summary>
    ''' HAWBIds is a single String, and the class does no splitting or parsing of it.
    ''' </summary>
    Private _HAWBIds As String
    <DataMember()> _
    Public Property HAWBIds() As String
        Get
            Return Me._HAWBIds
        End Get
        Set(ByVal value As String)
            Me._HAWBIds = value
        End Set
    End Property

    ''' <summary>
    ''' Error is a Visual Basic keyword, so the property is bracket-escaped; the data member name on
    ''' the wire is still Error.
    ''' </summary>
    Private _Error As String
    <DataMember()> _
    Public Property [Error]() As String
        Get
            Return Me._Error
        End Get
        Set(ByVal value As String)
            Me._Error = value
        End Set
    End Property


    ''' <summary>
    ''' TS is not nullable, so an instance that never sets it serializes DateTime.MinValue rather
    ''' than leaving the value out.
    ''' </summary>
    Private _TS As DateTime
    <DataMember()> _
    Public Property TS() As DateTime
        Get
            Return Me._TS
        End Get
        Set(ByVal value As DateTime)
            Me._TS = value
        End Set
    End Property

    Private _CreatedBy As String
    <DataMember()> _
    Public Property CreatedBy() As String
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As String)
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Status is a Byte here (0 to 255), while DocumentSessionDetails uses Integer, so copying an
    ''' Integer of 300 in with CByte throws OverflowException.
    ''' </summary>
    Private _Status As Byte
    <DataMember()> _
    Public Property Status() As Byte
        Get
            Return Me._Status
        End Get
        Set(value As Byte)
            Me._Status = value
        End Set
    End Property

End Class
