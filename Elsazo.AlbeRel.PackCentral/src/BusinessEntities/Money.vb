' Pairs an amount with a currency code as a serializable data contract, with no conversion,
' rounding or code validation.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract()> Public Class Money

#Region "Members"

        Private _CurrencyCode As String
        Private _Value As Double

#End Region

#Region "Properties"

        <DataMember()> Public Property CurrencyCode() As String
            Get
                Return _CurrencyCode
            End Get
            Set(ByVal value As String)
                _CurrencyCode = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as a Double, so decimal amounts such as 0.1 are held as binary approximations. It
        ''' defaults to 0 when unset.
        ''' </summary>
        <DataMember()> Public Property Value() As Double
            Get
                Return _Value
            End Get
            Set(ByVal value As Double)
                _Value = value
            End Set
        End Property

#End Region

    End Class

End Namespace
