' Declares, in the Entities namespace, a three-property holder that pairs a row ID with an account
' type ID and a name. The two IDs are separate Integers that start at 0, the name starts at
' Nothing, and no link between them is enforced.
Namespace Entities
    Public Class CRMAccountType
        Dim _ID As Integer
        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(value As Integer)
                _ID = value
            End Set
        End Property

        Dim _AccountTypeID As Integer
        Public Property AccountTypeID As Integer
            Get
                Return _AccountTypeID
            End Get
            Set(value As Integer)
                _AccountTypeID = value
            End Set
        End Property

        Dim _AccountTypeName As String
        Public Property AccountTypeName As String
            Get
                Return _AccountTypeName
            End Get
            Set(value As String)
                _AccountTypeName = value
            End Set
        End Property

    End Class
End Namespace
