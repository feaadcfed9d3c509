' Describes a package's measured size, piece count and two weights as a data contract, along with
' an XML string that is kept only in memory. The class computes nothing. VolumetricWeight and
' GrossWeight are stored as given rather than derived from Length, Width, Height or Quantity, so
' callers must keep them consistent with the measures.
Imports System.Runtime.Serialization

Namespace BusinessEntities
    <DataContract()> Public Class Dimensions

#Region "Members"

        Private _Length As Double
        Private _Width As Double
        Private _Height As Double
        ''' <summary>
        ''' A single Unit string accompanies all three measures, and no conversion or validation
        ''' takes place. The Double measures default to 0 and Quantity to 0 when unset.
        ''' </summary>
        Private _Unit As String
        Private _Quantity As Integer
        Private _VolumetricWeight As Weight
        Private _GrossWeight As Weight
        Private _XML As String

#End Region

#Region "Properties"

        <DataMember()> Public Property Length() As Double
            Get
                Return _Length
            End Get
            Set(ByVal value As Double)
                _Length = value
            End Set
        End Property

        <DataMember()> Public Property Width() As Double
            Get
                Return _Width
            End Get
            Set(ByVal value As Double)
                _Width = value
            End Set
        End Property

        <DataMember()> Public Property Height() As Double
            Get
                Return _Height
            End Get
            Set(ByVal value As Double)
                _Height = value
            End Set
        End Property

        <DataMember()> Public Property Unit() As String
            Get
                Return _Unit
            End Get
            Set(ByVal value As String)
                _Unit = value
            End Set
        End Property

        <DataMember()> Public Property Quantity() As Integer
            Get
                Return _Quantity
            End Get
            Set(ByVal value As Integer)
                _Quantity = value
            End Set
        End Property

        <DataMember()> Public Property VolumetricWeight() As Weight
            Get
                Return _VolumetricWeight
            End Get
            Set(ByVal value As Weight)
                _VolumetricWeight = value
            End Set
        End Property

        <DataMember()> Public Property GrossWeight() As Weight
            Get
                Return _GrossWeight
            End Get
            Set(ByVal value As Weight)
                _GrossWeight = value
            End Set
        End Property

        ''' <summary>
        ''' Lacks DataMember, so DataContractSerializer skips it. The value is neither sent nor
        ''' received and reads as Nothing on a freshly deserialized instance.
        ''' </summary>
        Public Property XML As String
            Get
                Return _XML
            End Get
            Set(value As String)
                _XML = value
            End Set
        End Property

#End Region

    End Class

End Namespace
