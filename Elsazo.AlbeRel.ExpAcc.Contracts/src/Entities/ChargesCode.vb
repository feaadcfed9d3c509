' Declares, in the Entities namespace, a mutable holder in which each property stores and returns
' its private field unchanged, and no constructor sets any defaults.
Namespace Entities
    ''' <summary>
    ''' Instances start with every String and DocumentTypeID at Nothing and CentralCharge at False,
    ''' and equality is by reference because Equals is not overridden.
    ''' </summary>
    Public Class ChargesCode
        ''' <summary>
        ''' Code is not checked for Nothing, empty or duplicate values, so uniqueness, where it is
        ''' needed, must be ensured by the code that builds these instances.
        ''' </summary>
        Dim _Code As String
        Public Property Code As String
            Get
                Return _Code
            End Get
            Set(value As String)
                _Code = value
            End Set
        End Property
        Dim _Description As String
        Public Property Description As String
            Get
                Return _Description
            End Get
            Set(value As String)
                _Description = value
            End Set
        End Property
        Dim _ChargeType As String
        Public Property ChargeType As String
            Get
                Return _ChargeType
            End Get
            Set(value As String)
                _ChargeType = value
            End Set
        End Property
        ''' <summary>
        ''' DocumentTypeID is Nullable(Of Integer), so Nothing and 0 stay distinct, and reading
        ''' .Value while it is Nothing throws InvalidOperationException.
        ''' </summary>
        Dim _DocumentTypeID As Nullable(Of Integer)
        Public Property DocumentTypeID As Nullable(Of Integer)
            Get
                Return _DocumentTypeID
            End Get
            Set(value As Nullable(Of Integer))
                _DocumentTypeID = value
            End Set
        End Property
        ''' <summary>
        ''' OtherAmount1Name to OtherAmount5Name are five fixed, independent String slots with no
        ''' collection behind them, so adding a sixth means adding another field and property pair.
        ''' </summary>
        Dim _OtherAmount1Name As String
        Public Property OtherAmount1Name As String
            Get
                Return _OtherAmount1Name
            End Get
            Set(value As String)
                _OtherAmount1Name = value
            End Set
        End Property
        Dim _OtherAmount2Name As String
        Public Property OtherAmount2Name As String
            Get
                Return _OtherAmount2Name
            End Get
            Set(value As String)
                _OtherAmount2Name = value
            End Set
        End Property
        Dim _OtherAmount3Name As String
        Public Property OtherAmount3Name As String
            Get
                Return _OtherAmount3Name
            End Get
            Set(value As String)
                _OtherAmount3Name = value
            End Set
        End Property
        Dim _OtherAmount4Name As String
        Public Property OtherAmount4Name As String
            Get
                Return _OtherAmount4Name
            End Get
            Set(value As String)
                _OtherAmount4Name = value
            End Set
        End Property
        Dim _OtherAmount5Name As String
        Public Property OtherAmount5Name As String
            Get
                Return _OtherAmount5Name
            End Get
            Set(value As String)
                _OtherAmount5Name = value
            End Set
        End Property

        Dim _ItemType As String
        Public Property ItemType As String
            Get
                Return _ItemType
            End Get
            Set(value As String)
                _ItemType = value
            End Set
        End Property
        ''' <summary>
        ''' CentralCharge is a non-nullable Boolean, so an unassigned instance reads False and
        ''' cannot express an unknown state.
        ''' </summary>
        Dim _CentralCharge As Boolean
        Public Property CentralCharge As Boolean
            Get
                Return _CentralCharge
            End Get
            Set(value As Boolean)
                _CentralCharge = value
            End Set
        End Property

    End Class


End Namespace
