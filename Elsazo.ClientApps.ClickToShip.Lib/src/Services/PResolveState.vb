' Finds a state's ID by exact name in a region database that the caller opens and passes in.
' Process selects StateRecord rows whose Name equals State. Exactly one match sets StateID and
' makes ReturnValue True. Zero or several matches set ReturnValue to False and leave StateID
' unchanged.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common
Namespace Services
    Friend Class PResolveState
        Inherits BaseProcess
        Private _DB As DBRegion
        Private _State As String
        Private _StateID As Integer
        Private _ReturnValue As Boolean

        Public WriteOnly Property State As String
            Set(Value As String)
                _State = Value
            End Set
        End Property

        Public Property StateID As Integer
            Get
                Return _StateID
            End Get
            Set(Value As Integer)
                _StateID = Value
            End Set
        End Property

        Public ReadOnly Property ReturnValue As Boolean
            Get
                Return _ReturnValue
            End Get
        End Property

        Public Sub New(DataContext As DBRegion)
            _DB = DataContext
        End Sub

        Protected Overrides Sub Process()

            ' The query does not filter by country, so two states with the same name in this
            ' region file count as no match.
            Dim Records As List(Of StateRecord) = _DB.DB.SelectAll(Of StateRecord)("Name", _State)
            If Records.Count = 1 Then
                _StateID = Records.First.ID
                _ReturnValue = True
            Else
                _ReturnValue = False
            End If

        End Sub

        Protected Overrides Sub Validate()

        End Sub

    End Class
End Namespace
