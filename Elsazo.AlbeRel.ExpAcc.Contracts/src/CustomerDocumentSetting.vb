' Holds one setting row that ties an account to a document type and a report through integer
' identifiers. Each property only reads or writes its private field. Nothing checks the
' identifiers or links them, so the code that fills the object must keep them consistent.
Imports Elsazo.Core.ComponentModel

Public Class CustomerDocumentSetting

    Private _ID As Int32
#Region "Public Properties"
    ' ReSharper disable once ConvertToAutoProperty
    Public Property ID() As Int32
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Int32)
            Me._ID = value
        End Set
    End Property

    Private _AccountID As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property AccountID() As Int32
        Get
            Return Me._AccountID
        End Get
        Set(ByVal value As Int32)
            Me._AccountID = value
        End Set
    End Property

    ''' <summary>
    ''' Any Int32 is accepted, and an unset instance reads 0.
    ''' </summary>
    Private _DocumentType As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property DocumentType() As Int32
        Get
            Return Me._DocumentType
        End Get
        Set(ByVal value As Int32)
            Me._DocumentType = value
        End Set
    End Property

    Private _DocumentReportID As Int32
    ' ReSharper disable once ConvertToAutoProperty
    Public Property DocumentReportID() As Int32
        Get
            Return Me._DocumentReportID
        End Get
        Set(ByVal value As Int32)
            Me._DocumentReportID = value
        End Set
    End Property

    ''' <summary>
    ''' Not nullable, so an unset value reads DateTime.MinValue rather than Nothing.
    ''' </summary>
    Private _TS As DateTime
    ' ReSharper disable once ConvertToAutoProperty
    Public Property TS() As DateTime
        Get
            Return Me._TS
        End Get
        Set(ByVal value As DateTime)
            Me._TS = value
        End Set
    End Property
#End Region
End Class
