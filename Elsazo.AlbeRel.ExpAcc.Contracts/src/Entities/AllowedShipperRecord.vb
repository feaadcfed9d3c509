' Declares, in the Entities namespace, a plain data holder whose properties each store and return
' a private field with no checks, so callers own every rule about the values.
Namespace Entities
    ''' <summary>
    ''' No constructor is declared, so ID, AccountID and Status start at 0, CreatedDate at
    ''' DateTime.MinValue, and the strings and ModifiedDate at Nothing.
    ''' </summary>
    Public Class AllowedShipperRecord
        Dim _ID As Integer
        Public Property ID As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property
        Dim _AccountID As Integer
        Public Property AccountID As Integer
            Get
                Return _AccountID
            End Get
            Set(value As Integer)
                _AccountID = value
            End Set
        End Property
        Dim _AllowedShipper As String
        Public Property AllowedShipper As String
            Get
                Return _AllowedShipper
            End Get
            Set(value As String)
                _AllowedShipper = value
            End Set
        End Property

        Dim _CountryCode As String
        Public Property CountryCode As String
            Get
                Return _CountryCode
            End Get
            Set(value As String)
                _CountryCode = value
            End Set
        End Property
        ''' <summary>
        ''' Status is a Short, so a value outside -32768 to 32767 fails when the caller converts it,
        ''' not here, and the class attaches no meaning to particular values.
        ''' </summary>
        Dim _Status As Short
        Public Property Status As Short
            Get
                Return _Status
            End Get
            Set(value As Short)
                _Status = value
            End Set
        End Property
        Dim _ModifiedBy As String
        Public Property ModifiedBy As String
            Get
                Return _ModifiedBy
            End Get
            Set(value As String)
                _ModifiedBy = value
            End Set
        End Property
        ''' <summary>
        ''' ModifiedDate is nullable while CreatedDate is not, so only the modification stamp can be
        ''' absent, and an unset CreatedDate reads DateTime.MinValue.
        ''' </summary>
        Dim _ModifiedDate As Nullable(Of DateTime)
        Public Property ModifiedDate As Nullable(Of DateTime)
            Get
                Return _ModifiedDate
            End Get
            Set(value As Nullable(Of DateTime))
                _ModifiedDate = value
            End Set
        End Property
        Dim _CreatedBy As String
        Public Property CreatedBy As String
            Get
                Return _CreatedBy
            End Get
            Set(value As String)
                _CreatedBy = value
            End Set
        End Property
        Dim _CreatedDate As DateTime
        Public Property CreatedDate As DateTime
            Get
                Return _CreatedDate
            End Get
            Set(value As DateTime)
                _CreatedDate = value
            End Set
        End Property


    End Class
End Namespace
