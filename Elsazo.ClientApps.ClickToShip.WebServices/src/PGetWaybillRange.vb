' Reserves a block of waybill numbers from PackCentral for the client's registration and entity,
' then writes the range onto the record passed to the constructor. The client version is checked
' first; an outdated client gets a failed CallResponse asking it to check for upgrades. The
' service returns a single waybill string. Its final character is dropped, and the rest is parsed
' to set the start, end and current numbers and a timestamp.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core

Friend Class PGetWaybillRange : Inherits BaseProcess


#Region "Properties"

  Private _ClientInfo As ClientInfo = Nothing
  Private _WaybillCount As Short = Nothing
  Private _WaybillRangeRecord As WaybillRangeRecord = Nothing

  Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region "External Properties"

  Friend ReadOnly Property WaybillRangeRecord As WaybillRangeRecord
    Get
      Return _WaybillRangeRecord
    End Get
  End Property


  Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property

#End Region

#Region "Constructors"

  ''' <summary>
  ''' The record is kept by reference, and Process writes its results into that same object. Its
  ''' Product must be set before Process runs.
  ''' </summary>
  Friend Sub New(ClientInfo As ClientInfo, WaybillCount As Short, ByRef WaybillRangeRecord As WaybillRangeRecord)
    _ClientInfo = ClientInfo
    _WaybillCount = WaybillCount
    _WaybillRangeRecord = WaybillRangeRecord
  End Sub

  Private Sub New()
  End Sub

#End Region

#Region "Methods"

  Protected Overrides Sub Process()
    _CallResponse = New Common.Contracts.CallResponse
    Try
      ' A failed version check throws, so logging and the service call happen only for an accepted
      ' client version.
      If Helpers.ValidateVersion(_ClientInfo) Then
        LogClientInfo(_ClientInfo, ClientInfoActivity.GetWaybillRange)
        Dim Waybill As String
        Using Service = New CoreClient(Of Elsazo.AlbeRel.PackCentral.Contracts.IClientService)(GetType(Elsazo.AlbeRel.PackCentral.Contracts.IClientService).FullName, Nothing, Nothing)
          ' The requested count is _WaybillCount, and the product comes from the record supplied
          ' by the caller.
          Waybill = Service.Instance.GetWaybillRange(_ClientInfo.RegistrationGuid, _ClientInfo.Entity, WaybillRangeRecord.Product, 0, _WaybillCount)
          ' Drops the last character and parses the rest. For example, "1234567" gives FromWaybill
          ' 123456. An empty or one-character string makes the conversion throw, which is reported
          ' through the catch.
          WaybillRangeRecord.FromWaybill = CLng(Left(Waybill, Len(Waybill) - 1))
          ' The trimmed text is added to the count as a number. For example, "123456" plus a count
          ' of 50 gives ToWaybill 123506.
          WaybillRangeRecord.ToWaybill = CType(Left(Waybill, Len(Waybill) - 1) + _WaybillCount, Long)
          ' CurrentWaybill starts at FromWaybill.
          WaybillRangeRecord.CurrentWaybill = CLng(Left(Waybill, Len(Waybill) - 1))
          ' Local time at which the range was obtained.
          WaybillRangeRecord.Ts = Date.Now
        End Using
        _CallResponse.Result = True
        _CallResponse.Description = "Waybill Range Found"
      Else
        Throw New Exception("You need to check for upgrades")
      End If
    Catch ex As Exception
      LogExceptions(ex.Message, "GetWaybillRange", 6)
      _CallResponse.Description = ex.Message
      _CallResponse.Result = False
    End Try
  End Sub

  Protected Overrides Sub Validate()
    'Just empty because we need to skip the validation of backend process
  End Sub

#End Region


End Class
