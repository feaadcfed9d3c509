' Exception recording how far settling shipment charges got, using flags for whether the order was
' authorized and whether it was captured. Both flags survive serialization: GetObjectData writes
' them under fixed keys and the SerializationInfo constructor reads them back.
Imports System.Runtime.Serialization

Namespace Exceptions
    <Serializable()>
    Public Class SettleShipmentChargesFailureException
        Inherits BaseExpressAccountingException

        ''' <summary>
        ''' Both flags default to False, and every constructor overwrites them.
        ''' </summary>
        Public Property IsOrderAuthorized As Boolean = False
        Public Property IsOrderCaptured As Boolean = False

        Sub New(IsOrderAuthorized As Boolean, IsOrderCaptured As Boolean)
            Me.IsOrderAuthorized = IsOrderAuthorized
            Me.IsOrderCaptured = IsOrderCaptured
        End Sub

        Public Sub New(ByVal si As SerializationInfo, ByVal sc As StreamingContext)
            MyBase.New(si, sc)
            ' These keys match those written in GetObjectData; renaming one on only one side makes
            ' GetBoolean throw.
            Me.IsOrderAuthorized = si.GetBoolean("IsOrderAuthorized")
            Me.IsOrderCaptured = si.GetBoolean("IsOrderCaptured")
        End Sub

        Public Sub New(Message As String, IsOrderAuthorized As Boolean, IsOrderCaptured As Boolean)
            MyBase.New(Message)
            Me.IsOrderAuthorized = IsOrderAuthorized
            Me.IsOrderCaptured = IsOrderCaptured
        End Sub

        Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo,
                                           context As System.Runtime.Serialization.StreamingContext)
            MyBase.GetObjectData(info, context)
            info.AddValue("IsOrderAuthorized", Me.IsOrderAuthorized)
            info.AddValue("IsOrderCaptured", Me.IsOrderCaptured)
        End Sub
    End Class

End Namespace
