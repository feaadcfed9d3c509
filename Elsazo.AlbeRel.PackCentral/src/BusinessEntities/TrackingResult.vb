' Carries one tracking event for a waybill over a data contract: status code and text, when and
' where it happened, comments and a problem code.
Imports System
Imports System.Data.SqlClient
Imports System.Runtime.Serialization
Imports System.ServiceModel.Channels.Message

Namespace BusinessEntities

    <DataContract()> _
    Public Class TrackingResult

#Region " Properties "

        <DataMember()> _
        Public Property WaybillNumber As String

        <DataMember()> _
        Public Property UpdateCode As String

        <DataMember()> _
        Public Property UpdateDescription As String

        ''' <summary>
        ''' Non-nullable, so an unset time travels as DateTime.MinValue rather than as an absent
        ''' value.
        ''' </summary>
        <DataMember()> _
        Public Property UpdateDateTime As DateTime

        <DataMember()> _
        Public Property UpdateLocation As String

        <DataMember()> _
        Public Property Comments As String

        <DataMember()> _
        Public Property ProblemCode As String

#End Region

    End Class

End Namespace
