' Sends the given accounts, with their stock ranges, to the IClientService
' GetRegisteredAccountsInformation call and brings the records back into the ClickToShip entity
' types. Both sides define RegisteredAccountRecord and RegisteredAccountRangeRecord, so the
' imports give the ClickToShip ones a BE prefix and leave the plain names for the PackCentral
' types. Process copies each account and range field by field into new PackCentral records and
' calls the service with that list. On success it rebuilds Accounts from that same PackCentral
' list after the call. CallResponse carries success, the service's failure description, or the
' message of an exception.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.BaseProcess
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports RegisteredAccountRangeRecord = Elsazo.AlbeRel.PackCentral.BusinessEntities.RegisteredAccountRangeRecord
Imports RegisteredAccountRecord = Elsazo.AlbeRel.PackCentral.BusinessEntities.RegisteredAccountRecord
Imports BERegisteredAccountRecord = Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.RegisteredAccountRecord
Imports BERegisteredAccountRangeRecord = Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities.RegisteredAccountRangeRecord
Imports CallContext = Elsazo.Core.CallContext
Imports CallResponse = Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse

Friend Class PGetRegisteredAccountsInformation
    Inherits Elsazo.Core.BaseProcess

#Region "Properties"

#Region "Public Properties"

    ''' <summary>
    ''' Holds the caller's list until a successful Process replaces it with a new list of new
    ''' objects. The list passed to the constructor and its records are not changed, so callers must
    ''' read this property again afterwards to see the result.
    ''' </summary>
    Friend ReadOnly Property Accounts As List(Of BERegisteredAccountRecord)

    ''' <summary>
    ''' Nothing before Process runs. Process creates it with default values, and every path then
    ''' sets both Result and Description.
    ''' </summary>
    Friend ReadOnly Property CallResponse As CallResponse

#End Region

#End Region

#Region "Constructors"

#Region "Constructors"

    ''' <summary>
    ''' Stores the list as given. A Nothing list makes ConvertAll throw inside Process, which is
    ''' then reported as a failure through CallResponse.
    ''' </summary>
    Friend Sub New(Accounts As List(Of BERegisteredAccountRecord))
        Me.Accounts = Accounts
    End Sub

    ''' <summary>
    ''' Private, so the process is always built through the constructor that takes an account list.
    ''' </summary>
    Private Sub New()
    End Sub

#End Region

#End Region

#Region "Protected Methods"

    Protected Overrides Sub Process()
        _CallResponse = New CallResponse()
        Try
            ' The client is disposed when the block ends, including when an exception leaves it.
            Using client As New Elsazo.Core.CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)
                ' Deep copy: each account and each of its ranges becomes a new PackCentral object,
                ' so the service receives new objects rather than the caller's. IsBlocked is not
                ' copied on this side. A Nothing Ranges list on any account throws here, and the
                ' catch block reports it.
                Dim PCAccounts As List(Of RegisteredAccountRecord) = Me._Accounts.ConvertAll(Of RegisteredAccountRecord)(Function(a As BERegisteredAccountRecord) As RegisteredAccountRecord
                                                                                                                               Return New RegisteredAccountRecord() With {
                                                                                                                                   .CountryCode = a.CountryCode,
                                                                                                                                   .DOM_ARCC = a.DOM_ARCC,
                                                                                                                                   .DOM_ASCC = a.DOM_ASCC,
                                                                                                                                   .DOM_ThrdParty = a.DOM_ThrdParty,
                                                                                                                                   .EXP_ARCC = a.EXP_ARCC,
                                                                                                                                   .EXP_ASCC = a.EXP_ASCC,
                                                                                                                                   .EXP_ThrdParty = a.EXP_ThrdParty,
                                                                                                                                   .Entity = a.Entity,
                                                                                                                                   .Number = a.Number,
                                                                                                                                   .RangeTypeDOM = a.RangeTypeDOM,
                                                                                                                                   .RangeTypeEXP = a.RangeTypeEXP,
                                                                                                                                   .Ranges = a.Ranges.ConvertAll(Of RegisteredAccountRangeRecord)(Function(acc As BERegisteredAccountRangeRecord) As RegisteredAccountRangeRecord
                                                                                                                                                                                                      ' Every range field, including Found, is carried
                                                                                                                                                                                                      ' over one to one, so the PackCentral range starts
                                                                                                                                                                                                      ' with exactly the values the ClickToShip range
                                                                                                                                                                                                      ' held.
                                                                                                                                                                                                      Return New RegisteredAccountRangeRecord() With {
                                                                                                                                                                                                          .Active = acc.Active,
                                                                                                                                                                                                          .CurrentWaybill = acc.CurrentWaybill,
                                                                                                                                                                                                          .Found = acc.Found,
                                                                                                                                                                                                          .FromWaybill = acc.FromWaybill,
                                                                                                                                                                                                          .ID = acc.ID,
                                                                                                                                                                                                          .LastUsed = acc.LastUsed,
                                                                                                                                                                                                          .ProductGroup = acc.ProductGroup,
                                                                                                                                                                                                          .RangeType = acc.RangeType,
                                                                                                                                                                                                          .ToWaybill = acc.ToWaybill}
                                                                                                                                                                                                  End Function),
                                                                   .TaxID = a.TaxID
                                                               }
                                                           End Function)
                ' RSE is the Core CallResponse type, not the one this process exposes. Its Result
                ' and Description are therefore copied into _CallResponse below rather than the
                ' object being reused.
                Dim RSE As Elsazo.Core.CallResponse = client.Instance.GetRegisteredAccountsInformation(PCAccounts)
                ' Only a True Result replaces Accounts. On False the caller's list stays in place
                ' and only the service's description is passed on.
                If RSE.Result Then
                    ' Rebuilds from PCAccounts as they stand after the call, so the values those
                    ' records hold then, including IsBlocked, reach the returned entities. A
                    ' Nothing or empty TaxID comes back as String.Empty.
                    Me._Accounts = PCAccounts.
                                ConvertAll(Of BERegisteredAccountRecord)(Function(a As RegisteredAccountRecord) As BERegisteredAccountRecord
                                                                             Return New BERegisteredAccountRecord() With {
                                                                             .CountryCode = a.CountryCode,
                                                             .DOM_ARCC = a.DOM_ARCC,
                                                             .DOM_ASCC = a.DOM_ASCC,
                                                             .DOM_ThrdParty = a.DOM_ThrdParty,
                                                             .EXP_ARCC = a.EXP_ARCC,
                                                             .EXP_ASCC = a.EXP_ASCC,
                                                             .EXP_ThrdParty = a.EXP_ThrdParty,
                                                             .Entity = a.Entity,
                                                             .Number = a.Number,
                                                             .RangeTypeDOM = a.RangeTypeDOM,
                                                             .RangeTypeEXP = a.RangeTypeEXP,
                                                             .Ranges = a.Ranges.ConvertAll(Of BERegisteredAccountRangeRecord)(Function(acc As RegisteredAccountRangeRecord) As BERegisteredAccountRangeRecord
                                                                                                                                  ' Same one-to-one range mapping as on the way in, in
                                                                                                                                  ' the other direction, so Found, CurrentWaybill and
                                                                                                                                  ' LastUsed come from the PackCentral ranges as they
                                                                                                                                  ' are after the call.
                                                                                                                                  Return New BERegisteredAccountRangeRecord() With {
                                                                                                                                      .Active = acc.Active,
                                                                                                                                      .CurrentWaybill = acc.CurrentWaybill,
                                                                                                                                      .Found = acc.Found,
                                                                                                                                      .FromWaybill = acc.FromWaybill,
                                                                                                                                      .ID = acc.ID,
                                                                                                                                      .LastUsed = acc.LastUsed,
                                                                                                                                      .ProductGroup = acc.ProductGroup,
                                                                                                                                      .RangeType = acc.RangeType,
                                                                                                                                      .ToWaybill = acc.ToWaybill}
                                                                                                                              End Function),
                                                                        .IsBlocked = a.IsBlocked,
                                                                        .TaxID = If(String.IsNullOrEmpty(a.TaxID), String.Empty, a.TaxID)}
                                                                         End Function)
                    ' On success Description is set to String.Empty rather than left at its
                    ' default.
                    _CallResponse.Result = True
                    _CallResponse.Description = String.Empty
                Else
                    ' The service's description is copied as is. Accounts still refers to the
                    ' unconverted input list at this point.
                    _CallResponse.Result = False
                    _CallResponse.Description = RSE.Description
                End If
            End Using
        Catch ex As Exception
            ' Any exception, from either conversion or from the service client, ends with Result
            ' False and the exception message. Accounts keeps its previous list, because _Accounts
            ' is assigned only after the back-conversion has fully finished.
            Helpers.LogExceptions(ex.Message, "GetRegisteredAccountsInformation", 6)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' No checks are done here, so a Nothing or empty account list reaches Process unchanged.
    ''' </summary>
    Protected Overrides Sub Validate()
    End Sub

#End Region

End Class
