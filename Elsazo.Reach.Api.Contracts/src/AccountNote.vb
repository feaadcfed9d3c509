
''' <summary>
''' Groups three free-text notes for an account (contact center, accounting and operations) with
''' audit fields. Each value is stored in a private field and exposed unchanged through a property.
''' There is no validation or coupling between members, so any note may be Nothing or empty
''' independently of the others.
''' </summary>
Public Class AccountNote

#Region " Fields "
    Private _accountNoteID As Integer
    Private _contactCenterNote As String
    Private _accountingNote As String
    Private _operationsNote As String
    Private _modifiedBy As String
    ''' <summary>
    ''' This field is non-nullable, so a note that was never modified reports DateTime.MinValue
    ''' rather than no value. A check for "never modified" has to compare against MinValue.
    ''' </summary>
    Private _modifiedDate As DateTime
    Private _createdBy As String
    Private _ts As DateTime
#End Region

#Region " Properties "

    Public Property AccountNoteID() As Integer
        Get
            Return _accountNoteID
        End Get
        Set(ByVal value As Integer)
            _accountNoteID = value
        End Set
    End Property

    Public Property ContactCenterNote() As String
        Get
            Return _contactCenterNote
        End Get
        Set(ByVal value As String)
            _contactCenterNote = value
        End Set
    End Property

    Public Property AccountingNote() As String
        Get
            Return _accountingNote
        End Get
        Set(ByVal value As String)
            _accountingNote = value
        End Set
    End Property

    Public Property OperationsNote() As String
        Get
            ' The getter reads _OperationsNote while the setter writes _operationsNote. Visual
            ' Basic names are case-insensitive, so both refer to the same field declared above.
            Return _OperationsNote
        End Get
        Set(ByVal value As String)
            _operationsNote = value
        End Set
    End Property

    Public Property ModifiedBy() As String
        Get
            Return _modifiedBy
        End Get
        Set(ByVal value As String)
            _modifiedBy = value
        End Set
    End Property

    Public Property ModifiedDate() As DateTime
        Get
            Return _modifiedDate
        End Get
        Set(ByVal value As DateTime)
            _modifiedDate = value
        End Set
    End Property

    Public Property CreatedBy() As String
        Get
            Return _createdBy
        End Get
        Set(ByVal value As String)
            _createdBy = value
        End Set
    End Property

    Public Property TS() As DateTime
        Get
            Return _ts
        End Get
        Set(ByVal value As DateTime)
            _ts = value
        End Set
    End Property

#End Region

End Class
