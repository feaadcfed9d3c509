' Exception that carries an order total in USD through serialization: GetObjectData stores
' TotalInUSD and the SerializationInfo constructor reads it back under the same key.
Imports System.Runtime.Serialization

Namespace Exceptions
    <Serializable()>
    Public Class OrderCurrencyCardTypeMismatchException
        Inherits BaseExpressAccountingException

        Public Property TotalInUSD As Double

        Sub New(ByVal TotalInUSD As String)
            ' The String argument is converted to Double on assignment.
            Me.TotalInUSD = TotalInUSD
        End Sub

        Public Sub New(ByVal si As SerializationInfo, ByVal sc As StreamingContext)
            MyBase.New(si, sc)
            Me.TotalInUSD = si.GetDouble("TotalInUSD")
        End Sub

        Public Sub New(Message As String, TotalInUSD As String)
            MyBase.New(Message)
            Me.TotalInUSD = TotalInUSD
        End Sub

        Public Overrides Sub GetObjectData(info As System.Runtime.Serialization.SerializationInfo, context As System.Runtime.Serialization.StreamingContext)
            MyBase.GetObjectData(info, context)
            ' This key must match the one read in the serialization constructor.
            info.AddValue("TotalInUSD", Me.TotalInUSD)
        End Sub
    End Class

End Namespace
