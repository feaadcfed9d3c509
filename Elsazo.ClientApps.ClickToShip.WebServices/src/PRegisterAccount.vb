' Registers an account number and PIN against the client's registration and copies the returned
' account details onto the caller's record. Process checks the client version and asks the client
' service whether the registration is a valid customer. It then calls RegisterAccount with a
' temporary record seeded with the country code. The service fills that temporary record, and
' selected fields are copied to the record given to the constructor, which callers read through
' RegisteredAccountRecord. The service session wraps the whole Try, so the connection is disposed
' after errors as well.
Imports Elsazo.ClientApps.ClickToShip.DAL
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.Core
Imports Elsazo.Core.Components
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Friend Class PRegisterAccount
    Inherits BaseProcess

#Region "Fields"

    Private _ClientInfo As ClientInfo = Nothing
    Private _AccountNumber As String = String.Empty
    Private _AccountPin As String = String.Empty
    Private _Entity As String = String.Empty
    Private _RegisteredAccountRecord As RegisteredAccountRecord = Nothing
    Private _CallResponse As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse = Nothing

#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns the record passed to the constructor, updated in place by Process.
    ''' </summary>
    Friend ReadOnly Property RegisteredAccountRecord() As RegisteredAccountRecord
        Get
            Return Me._RegisteredAccountRecord
        End Get
    End Property

    Friend ReadOnly Property CallResponse() As Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse
        Get
            Return Me._CallResponse
        End Get
    End Property

#End Region

#Region "Methods"

    Friend Sub New(ByVal ClientInfo As ClientInfo,
                   ByVal AccountNumber As String,
                   ByVal AccountPin As String,
                   ByVal Entity As String,
                   ByVal RegisteredAccountRecord As RegisteredAccountRecord)

        _ClientInfo = ClientInfo
        _AccountNumber = AccountNumber
        _AccountPin = AccountPin
        _Entity = Entity
        _RegisteredAccountRecord = RegisteredAccountRecord

    End Sub

    Private Sub New()

    End Sub

    Protected Overrides Sub Process()

        _CallResponse = New Elsazo.ClientApps.Lib.Framework.Common.Contracts.CallResponse()

        Using service = New CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)

            Dim message As String = String.Empty

            Try

                ' RegisterAccount fills this temporary record. It is a different type from the
                ' caller's record, so the fields are copied one by one afterwards.
                Dim tempRecord As New Elsazo.AlbeRel.PackCentral.BusinessEntities.RegisteredAccountRecord

                If Helpers.ValidateVersion(_ClientInfo) Then

                    Dim validation = service.Instance.ValidateClickToShipCustomer(_ClientInfo.RegistrationGuid)

                    ' When validation is False, nothing is registered and the caller's record is
                    ' left as it was, yet Result is still set to True below.
                    If validation Then

                        ' The country code is set before the call, so the service receives it
                        ' along with the account number and PIN.
                        tempRecord.CountryCode = RegisteredAccountRecord.CountryCode

                        service.Instance.RegisterAccount(_ClientInfo.RegistrationGuid, _AccountNumber, _AccountPin, _ClientInfo.Entity, tempRecord)

                        _RegisteredAccountRecord.DOM_ARCC = tempRecord.DOM_ARCC
                        _RegisteredAccountRecord.DOM_ASCC = tempRecord.DOM_ASCC
                        _RegisteredAccountRecord.DOM_ThrdParty = tempRecord.DOM_ThrdParty
                        _RegisteredAccountRecord.Entity = tempRecord.Entity
                        _RegisteredAccountRecord.EXP_ARCC = tempRecord.EXP_ARCC
                        _RegisteredAccountRecord.EXP_ASCC = tempRecord.EXP_ASCC
                        _RegisteredAccountRecord.EXP_ThrdParty = tempRecord.EXP_ThrdParty
                        _RegisteredAccountRecord.RangeTypeDOM = tempRecord.RangeTypeDOM
                        _RegisteredAccountRecord.RangeTypeEXP = tempRecord.RangeTypeEXP
                        _RegisteredAccountRecord.IsBlocked = tempRecord.IsBlocked

                        ' An existing TaxID is kept unless it is empty, Nothing or "0". For
                        ' example, "0" with a service value of "123" becomes "123".
                        If String.IsNullOrEmpty(_RegisteredAccountRecord.TaxID) OrElse _RegisteredAccountRecord.TaxID = "0" Then

                            _RegisteredAccountRecord.TaxID = tempRecord.TaxID

                        End If

                        ' When either the record's TaxID or the service's TaxID is Nothing, the
                        ' field becomes an empty string. This also clears a non-empty local TaxID
                        ' kept by the check above when the service returned Nothing.
                        If _RegisteredAccountRecord.TaxID Is Nothing Or tempRecord.TaxID Is Nothing Then
                            _RegisteredAccountRecord.TaxID = String.Empty
                        End If

                    End If

                    _CallResponse.Result = True

                Else
                    ' Throwing sends the outdated-client case through the Catch, so it is logged,
                    ' and its message reaches Description with Result False.
                    Throw New Exception("You need to check for upgrades")

                End If

            Catch ex As Exception
                Helpers.LogExceptions(ex.Message, "RegisterAccount", Elsazo.ClientApps.Lib.Framework.Common.Enumerations.LogLevel.Error)

                _CallResponse.Description = ex.Message
                _CallResponse.Result = False

            End Try

        End Using

    End Sub

    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
