' Returns the total number of city variations, read from DAL with the same fixed argument 1 used
' by PGetCitiesVariations, as a string in CallResponse.AdditionalData.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core

Friend Class PGetCitiesVariationsCount
  Inherits BaseProcess

#Region "Properties"

  Private _ClientInfo As ClientInfo = Nothing
  Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region "External Properties"

  Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property

#End Region

  Private Sub New()
  End Sub

#Region "Constructors"

  Friend Sub New(ClientInfo As ClientInfo)
    _ClientInfo = ClientInfo
  End Sub

#End Region

#Region "Methods"

  Protected Overrides Sub Process()
    _CallResponse = New Common.Contracts.CallResponse()
    Try
      Dim Count As Integer = 0
      Using DBManager As DAL = New DAL()
        Count = DBManager.GetCitiesVariationsCount(1)
      End Using
      _CallResponse.Result = True
      _CallResponse.Description = String.Empty
      ' The count goes out as text; for example, 1234 becomes "1234". When the read fails,
      ' AdditionalData is not set.
      _CallResponse.AdditionalData = Count.ToString()
    Catch ex As Exception
      LogExceptions("GetCitiesVariationsCount", ex.Message, 6)
      _CallResponse.Result = False
      _CallResponse.Description = ex.Message
    End Try
  End Sub
  Protected Overrides Sub Validate()
  End Sub

#End Region


End Class
