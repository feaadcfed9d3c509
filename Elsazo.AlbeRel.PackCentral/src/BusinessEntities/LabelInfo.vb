' Identifies a report by a numeric ID and a type string for exchange as a data contract; both
' properties are plain field wrappers.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract()> Public Class LabelInfo

#Region "Members"

        Private _ReportID As Integer
        Private _ReportType As String

#End Region

#Region "Properties"

        ''' <summary>
        ''' Reads as 0 when unset or when the sender omits it, so a 0 here cannot be told apart from
        ''' a missing ID.
        ''' </summary>
        <DataMember()> Public Property ReportID() As Integer
            Get
                Return _ReportID
            End Get
            Set(ByVal value As Integer)
                _ReportID = value
            End Set
        End Property

        <DataMember()> Public Property ReportType() As String
            Get
                Return _ReportType
            End Get
            Set(ByVal value As String)
                _ReportType = value
            End Set
        End Property

#End Region

    End Class

End Namespace
