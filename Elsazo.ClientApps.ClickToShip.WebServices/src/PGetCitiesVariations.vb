' Returns one page of city variations from DAL, with the skip and take counts given at
' construction. The result list is rebuilt on each run, and CallResponse reports success or the
' exception message.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core

Friend Class PGetCitiesVariations
  Inherits BaseProcess

#Region "Properties"

  Private _ClientInfo As ClientInfo = Nothing
  Private _Skip As Integer = 0
  ''' <summary>
  ''' Skip and Take are passed straight to DAL unchecked, along with a fixed third argument of 1.
  ''' PGetCitiesVariationsCount passes the same 1, so keep the two in step.
  ''' </summary>
  Private _Take As Integer
  Private _CitiesVariations As List(Of CityVariation) = Nothing
  Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region "External Properties"

  Friend ReadOnly Property CitiesVariations As List(Of CityVariation)
    Get
      Return _CitiesVariations
    End Get
  End Property

  Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property

#End Region

  Private Sub New()
  End Sub

#Region "Constructors"

  Friend Sub New(ClientInfo As ClientInfo, Skip As Integer, Take As Integer)
    _ClientInfo = ClientInfo
    _Skip = Skip
    _Take = Take
  End Sub

#End Region

#Region "Methods"

  Protected Overrides Sub Process()
    _CallResponse = New Common.Contracts.CallResponse()
    Try
      ' Created before the DAL call, so CitiesVariations is an empty list rather than Nothing when
      ' the read fails.
      _CitiesVariations = New List(Of CityVariation)()
      Using DBManager As DAL = New DAL()
        _CitiesVariations.AddRange(DBManager.GetCitiesVariations(_Skip, _Take, 1))
      End Using
      _CallResponse.Result = True
      _CallResponse.Description = String.Empty
    Catch ex As Exception
      LogExceptions("GetCitiesVariations", ex.Message, 6)
      _CallResponse.Result = False
      _CallResponse.Description = ex.Message
    End Try
  End Sub

  Protected Overrides Sub Validate()
  End Sub

#End Region


End Class
