' Looks up tracking data for one client request through a late-bound COM object created from the
' "AlbeRel.Main" ProgID. It flattens the returned XML into TrackResponseRecord entries, one per
' HAWBUpdate node inside each HAWBDetails node. The constructor stores the client info and the
' request. Process, which overrides BaseProcess, fills TrackResponseRecords and CallResponse.
' Failures inside Process are not rethrown; they are logged and reported through CallResponse with
' Result False and the exception message as Description.
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.DbModels.SysData
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports System.Xml

Friend Class PTrackWaybill
    Inherits BaseProcess

    Private _ClientInfo As ClientInfo = Nothing
    Private _TrackRequestRecord As TrackRequestRecord = Nothing
    Private _TrackResponseRecords As List(Of TrackResponseRecord) = Nothing
    ''' <summary>
    ''' Both output fields stay Nothing until Process runs, so the read-only properties return
    ''' Nothing before then.
    ''' </summary>
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

    Friend ReadOnly Property TrackResponseRecords As List(Of TrackResponseRecord)
        Get
            Return _TrackResponseRecords
        End Get
    End Property

    Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property


    Friend Sub New(ByVal ClientInfo As ClientInfo, ByVal TrackRequestRecord As TrackRequestRecord)
        _ClientInfo = ClientInfo
        _TrackRequestRecord = TrackRequestRecord
    End Sub

    ''' <summary>
    ''' Blocks construction without the client info and request that Process dereferences.
    ''' </summary>
    Private Sub New()
    End Sub

    Protected Overrides Sub Process()
        _CallResponse = New Common.Contracts.CallResponse
        _TrackResponseRecords = New List(Of TrackResponseRecord)
        ' This is created before the Try, so a failure to create the COM object escapes instead of
        ' being reported through CallResponse. Once created, the Finally block releases it on
        ' every path.
        Dim Obj As Object = CreateObject("AlbeRel.Main")

        Dim TrackPackages As String = ""

        Dim _Entity As String = _ClientInfo.Entity
        Dim SearchType As Integer = 0
        Dim AccountNumber As String

        Dim SysCompanyEntity As SysCompany = Nothing

        Try
            If ValidateVersion(_ClientInfo) Then
                LogClientInfo(_ClientInfo, ClientInfoActivity.TrackWaybill)
                ' The account number and company are fetched for every request type, though only
                ' Date Range uses them.
                Using objClientService As New CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)
                    AccountNumber = objClientService.Instance.GetByGuidAccountNumber(_ClientInfo.RegistrationGuid)
                End Using
                Using objDAL As New DAL
                    SysCompanyEntity = objDAL.GetEntity(_ClientInfo.Entity)
                End Using
                With _TrackRequestRecord
                    ' Any other Type leaves TrackPackages empty, so LoadXml throws and the call
                    ' reports Result False.
                    Select Case .Type
                        Case "Date Range"
                            SearchType = 2
                            ' Parts 1 and 3 of the split are read as dates, so Parameters must
                            ' yield at least four parts with parsable dates at those positions.
                            ' Otherwise the index or cast throws and the Catch handles it.
                            Dim Dates() As String = .Parameters.Split(" - ")
                            Dim StartDate As Date = CType(Dates(1), Date)
                            Dim EndDate As Date = CType(Dates(3), Date)
                            TrackPackages = Obj.GetTrackingSearchResultsXML(SearchType, AccountNumber, StartDate, EndDate, SysCompanyEntity.CountryCode)
                        Case "Reference"
                            SearchType = 2
                            TrackPackages = Obj.GetTrackingSearchResultsXML(SearchType, .Parameters)
                        ' Waybill searches pass SearchType at its initial value of 0.
                        Case "Waybill"
                            TrackPackages = Obj.GetTrackingSearchResultsXML(SearchType, .Parameters)
                    End Select

                    Dim XMLDoc As New XmlDocument

                    XMLDoc.LoadXml(TrackPackages)

                    Dim HAWBDetailsNodes As XmlNodeList = XMLDoc.SelectNodes("//HAWBDetails")

                    Dim HAWBUpdateNodes As XmlNodeList
                    Dim HAWBUpdateNode As XmlNode

                    For Each HAWBDetailsNode As XmlNode In HAWBDetailsNodes
                        HAWBUpdateNodes = HAWBDetailsNode.SelectNodes(".//HAWBUpdate")

                        ' These values are read once per HAWBDetails node and copied into every
                        ' record built from its updates. A HAWBDetails node with no HAWBUpdate
                        ' children adds no record.
                        Dim Pieces As Integer = GetNodeNumberValue(HAWBDetailsNode.SelectSingleNode("Pieces"), 0)
                        Dim ShipDateStr As String = GetNodeTextValue(HAWBDetailsNode.SelectSingleNode("PickupDate"), 0, "")
                        Dim WaybillNo As String = GetNodeTextValue(HAWBDetailsNode.SelectSingleNode("HAWBNumber"), 0, "")
                        Dim WaybillRef As String = GetNodeTextValue(HAWBDetailsNode.SelectSingleNode("Reference1"), 0, "")

                        For Each HAWBUpdateNode In HAWBUpdateNodes
                            Dim TrackResponseRecord As New TrackResponseRecord
                            TrackResponseRecord.Pieces = Pieces
                            ' The pickup date is cast again for each update, so an empty or
                            ' unparsable PickupDate makes the call report Result False, while
                            ' records added before it stay in the list.
                            TrackResponseRecord.ShipDate = CType(ShipDateStr, Date)
                            TrackResponseRecord.ShipmentStatus = GetNodeTextValue(HAWBUpdateNode.SelectSingleNode("TrackingCodeDescription"), 0, "")
                            TrackResponseRecord.UpdateComment = GetNodeTextValue(HAWBUpdateNode.SelectSingleNode("Comments1"), 0, "")
                            ' UpdateDateTime keeps the raw ActionDate text; only ShipDate is
                            ' converted to a Date.
                            TrackResponseRecord.UpdateDateTime = GetNodeTextValue(HAWBUpdateNode.SelectSingleNode("ActionDate"), 0, "")
                            TrackResponseRecord.UpdateLocation = GetNodeTextValue(HAWBUpdateNode.SelectSingleNode("UpdateLocationFormatted"), 0, "")
                            TrackResponseRecord.WaybillNo = WaybillNo
                            TrackResponseRecord.WaybillRef = WaybillRef
                            _TrackResponseRecords.Add(TrackResponseRecord)
                        Next
                    Next

                End With
                ' When no nodes match, the result is still True and the list is empty.
                _CallResponse.Result = True
            Else
                Throw New Exception("You need to check for upgrades")
            End If

        Catch Exception As Exception
            LogExceptions(Exception.Message, "TrackWaybills", 6)
            _CallResponse.Description = Exception.Message
            _CallResponse.Result = False
        Finally
            Marshal.FinalReleaseComObject(Obj)
        End Try
    End Sub


    ''' <summary>
    ''' Validate does nothing here; the version check runs inside Process instead.
    ''' </summary>
    Protected Overrides Sub Validate()
    End Sub

End Class
