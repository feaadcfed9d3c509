' Class-level attribute carrying System.Transactions settings: a TransactionScopeOption, an
' isolation level and an Enterprise Services interop option. Built without arguments it gives
' Required, ReadUncommitted and interop None. Every setting stays writable after construction.
Imports System.Transactions

<AttributeUsage(AttributeTargets.Class)> _
Public Class ProcessTxOptions
    Inherits Attribute
    Private _TxScope As Global.System.Transactions.TransactionScopeOption
    Private _TxIsolation As Global.System.Transactions.IsolationLevel
    ''' <summary>
    ''' Starts as None, though each constructor assigns it again.
    ''' </summary>
    Private _TxInteropOption As System.Transactions.EnterpriseServicesInteropOption = EnterpriseServicesInteropOption.None

    ''' <summary>
    ''' This constructor always sets interop to None, so only the three-argument constructor picks
    ''' another interop option.
    ''' </summary>
    Public Sub New(Optional ByVal Scope As TransactionScopeOption = TransactionScopeOption.Required, _
                   Optional ByVal Isolation As System.Transactions.IsolationLevel = System.Transactions.IsolationLevel.ReadUncommitted)
        Me.TxScope = Scope
        Me.TxIsolation = Isolation
        Me.TxInteropOption = EnterpriseServicesInteropOption.None
    End Sub

    ''' <summary>
    ''' All three settings must be given here; no defaults apply.
    ''' </summary>
    Public Sub New(ByVal Scope As TransactionScopeOption, _
                   ByVal Isolation As System.Transactions.IsolationLevel, _
                   ByVal InteropOption As EnterpriseServicesInteropOption)
        Me.TxScope = Scope
        Me.TxIsolation = Isolation
        Me.TxInteropOption = InteropOption
    End Sub

    Public Property TxScope() As Global.System.Transactions.TransactionScopeOption
        Get
            Return Me._TxScope
        End Get
        Set(ByVal value As Global.System.Transactions.TransactionScopeOption)
            Me._TxScope = value
        End Set
    End Property

    Public Property TxIsolation() As Global.System.Transactions.IsolationLevel
        Get
            Return Me._TxIsolation
        End Get
        Set(ByVal value As Global.System.Transactions.IsolationLevel)
            Me._TxIsolation = value
        End Set
    End Property

    Public Property TxInteropOption() As Global.System.Transactions.EnterpriseServicesInteropOption
        Get
            Return Me._TxInteropOption
        End Get
        Set(ByVal value As Global.System.Transactions.EnterpriseServicesInteropOption)
            Me._TxInteropOption = value
        End Set
    End Property
End Class
