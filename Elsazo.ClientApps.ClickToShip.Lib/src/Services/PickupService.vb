' Manages pickup records, starting from the one stored pickup flagged DefaultPickup and optionally
' taking a waybill's shipper details. SavePickupRecord adds or updates by ID. Its Friend overload
' takes an open DBMain so SubmitPickupRequest can save on the same connection it uses for the
' whole request. SubmitPickupRequest validates times and city locally and sends the request
' through the proxy. It then stores the returned reference and collection GUID on the pickup and
' its waybills. Cancelling goes only through the proxy and leaves local data as it is.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports System.Xml
Namespace Services
Public Class PickupService

    ''' <summary>
    ''' Filtering is left entirely to the caller's SearchOptions.
    ''' </summary>
    Public Shared Function SearchPickupRecords(SearchOptions As SearchOptions) As List(Of PickupRecord)
        Using DB As New DBs.DBMain(False)
            Return DB.DB.SelectAll(Of PickupRecord)(SearchOptions)
        End Using
    End Function

    ''' <summary>
    ''' Builds an unsaved pickup copied from the default pickup, with Ts set to now. ID is not
    ''' copied, so the result does not refer to the default row.
    ''' </summary>
    Public Shared Function NewPickupRecord() As PickupRecord
        Using DB As New DBs.DBMain(False)
            Dim DefaultPickup = DB.DB.SelectAll(Of PickupRecord)(New SearchOptions("DefaultPickup", True)).Single
            Return New PickupRecord With _
                   {
                    .Closure_Time = DefaultPickup.Closure_Time,
                    .Pickup_Date = DefaultPickup.Pickup_Time,
                    .Pickup_Address1 = DefaultPickup.Pickup_Address1,
                    .Pickup_Address2 = DefaultPickup.Pickup_Address2,
                    .Pickup_Area = DefaultPickup.Pickup_Area,
                    .Pickup_City = DefaultPickup.Pickup_City,
                    .Pickup_Company = DefaultPickup.Pickup_Company,
                    .Pickup_Contact = DefaultPickup.Pickup_Contact,
                    .Pickup_Country = DefaultPickup.Pickup_Country,
                    .Pickup_Phone = DefaultPickup.Pickup_Phone,
                    .Pickup_State = DefaultPickup.Pickup_State,
                    .Pickup_TelExt = DefaultPickup.Pickup_TelExt,
                    .Pickup_Time = DefaultPickup.Pickup_Time,
                    .Pickup_Zip = DefaultPickup.Pickup_Zip,
                    .Pickup_Mobile = DefaultPickup.Pickup_Mobile,
                    .Pickup_Email = DefaultPickup.Pickup_Email,
                    .Vehicle_Type = DefaultPickup.Vehicle_Type,
                    .acct_no = DefaultPickup.acct_no,
                    .Ts = DateTime.Now
                   }



        End Using

    End Function

    ''' <summary>
    ''' Starts from the same default copy as NewPickupRecord, then replaces the address and contact
    ''' fields with the waybill's shipper details. Pickup_Area, Pickup_TelExt, both times and
    ''' Vehicle_Type always stay from the default.
    ''' </summary>
    Public Shared Function LoadNewPickupFromWaybill(ByVal WaybillID As Integer) As PickupRecord

        Using DB As New DBs.DBMain(False)
            ' Single throws when there is no default pickup or more than one, before the waybill
            ' is read.
            Dim DefaultPickup = DB.DB.SelectAll(Of PickupRecord)(New SearchOptions("DefaultPickup", True)).Single
            Dim WaybillRecord As WaybillRecord = DB.DB.SelectByKey(Of WaybillRecord)(WaybillID)
            Dim PickupRecord As New PickupRecord

            PickupRecord.Closure_Time = DefaultPickup.Closure_Time
            PickupRecord.Pickup_Date = DefaultPickup.Pickup_Time
            PickupRecord.Pickup_Address1 = DefaultPickup.Pickup_Address1
            PickupRecord.Pickup_Address2 = DefaultPickup.Pickup_Address2
            PickupRecord.Pickup_Area = DefaultPickup.Pickup_Area
            PickupRecord.Pickup_City = DefaultPickup.Pickup_City
            PickupRecord.Pickup_Company = DefaultPickup.Pickup_Company
            PickupRecord.Pickup_Contact = DefaultPickup.Pickup_Contact
            PickupRecord.Pickup_Country = DefaultPickup.Pickup_Country
            PickupRecord.Pickup_Phone = DefaultPickup.Pickup_Phone
            PickupRecord.Pickup_State = DefaultPickup.Pickup_State
            PickupRecord.Pickup_TelExt = DefaultPickup.Pickup_TelExt
            PickupRecord.Pickup_Time = DefaultPickup.Pickup_Time
            PickupRecord.Pickup_Zip = DefaultPickup.Pickup_Zip
            PickupRecord.Pickup_Mobile = DefaultPickup.Pickup_Mobile
            PickupRecord.Pickup_Email = DefaultPickup.Pickup_Email
            PickupRecord.Vehicle_Type = DefaultPickup.Vehicle_Type
            PickupRecord.acct_no = DefaultPickup.acct_no
            PickupRecord.Ts = DateTime.Now

            ' When no waybill record comes back, the default's values stand unchanged.
            If WaybillRecord IsNot Nothing Then
                With PickupRecord
                    .Pickup_Address1 = WaybillRecord.Shpr_Addr1
                    .Pickup_Address2 = WaybillRecord.Shpr_Addr2
                    .Pickup_City = WaybillRecord.Shpr_City
                    .Pickup_Company = WaybillRecord.Shpr_Company
                    .Pickup_Contact = WaybillRecord.Shpr_Name
                    .Pickup_Country = WaybillRecord.Shpr_Country
                    .Pickup_Phone = WaybillRecord.Shpr_Phone1
                    .Pickup_State = WaybillRecord.Shpr_State
                    .Pickup_Zip = WaybillRecord.Shpr_Zip
                    .Pickup_Mobile = WaybillRecord.Shpr_Phone2
                    .Pickup_Email = WaybillRecord.Shpr_Email
                    ' The account is picked by Payment_method: P takes the shipper's account, 3
                    ' the third party's and C the receiver's. Any other value, an empty one
                    ' included, keeps the default's acct_no.
                    If WaybillRecord.Payment_method = "P" Then
                        .acct_no = WaybillRecord.Shpr_Acct_No
                    ElseIf WaybillRecord.Payment_method = "3" Then
                        .acct_no = WaybillRecord.ThirdParty_Acc_No
                    ElseIf WaybillRecord.Payment_method = "C" Then
                        .acct_no = WaybillRecord.Rcpt_Acct_No
                    End If

                End With


            End If
            Return PickupRecord


        End Using

    End Function

    ''' <summary>
    ''' Opens its own connection for a single save; use the Friend overload to save on an existing
    ''' DBMain.
    ''' </summary>
    Public Shared Sub SavePickupRecord(ByRef PickupRecord As PickupRecord)
        Using DB As New DBs.DBMain(False)
            SavePickupRecord(PickupRecord, DB)
        End Using

    End Sub


    Friend Shared Sub SavePickupRecord(ByRef PickupRecord As PickupRecord, ByVal DB As DBs.DBMain)
        ' A record with no ID is inserted with a fresh Ts; an existing one is updated and keeps
        ' its Ts.
        If PickupRecord.ID = Nothing Then
            PickupRecord.Ts = Now
            DB.DB.Add(PickupRecord)
        Else
            DB.DB.Update(PickupRecord)
        End If
    End Sub


    Public Shared Function GetAllPickupLocationRecords() As List(Of PickupLocationRecord)
        Using DB As New DBMain(False)
            Return DB.DB.SelectAll(Of PickupLocationRecord)

        End Using
    End Function

    Public Shared Function GetByIDPickupRecord(ByVal ID As Integer) As PickupRecord

        Using DB As New DBs.DBMain(False)
            Return DB.DB.SelectByKey(Of PickupRecord)(ID)
        End Using

    End Function

    ''' <summary>
    ''' Steps run in order: time validation, city serviceability, the remote submit, then local
    ''' saves of the pickup and its waybills. Either validation failure returns its error codes
    ''' before any remote call. A failed submit either throws ValidationException with the service's
    ''' description or adds one error code named from a PickupValidationResult.
    ''' </summary>
    Public Shared Function SubmitPickupRequest(ByRef PickupRecord As PickupRecord, VehicleType As String, WaybillRecords As List(Of WaybillRecord)) As FunctionResponse
        Dim Response As New FunctionResponse

        ' Every save below goes through this one DB. CompleteTransaction is reached only after the
        ' proxy result is handled; the early validation returns and a thrown ValidationException
        ' leave before it.
        Using DB As New DBs.DBMain(True)
            Using Proxy As New Clicktoship.Lib.Proxy.Client
                Dim ValidationSession = New ValidationSession()
                ValidationSession.ValidatePickupTimes(PickupRecord.Pickup_Time, PickupRecord.Closure_Time, PickupRecord.Pickup_Date, True)
                If ValidationSession.HasErrors Then
                    Response.AddErrorCodes(ValidationSession.ErrorCodes)
                    Return Response
                End If

                ValidationSession.ValidateCityServiceability(PickupRecord.Pickup_City, PickupRecord.Pickup_Country)
                If ValidationSession.HasErrors Then
                    Response.AddErrorCodes(ValidationSession.ErrorCodes)
                    Return Response
                End If


                ' Vehicle_Type is read before the proxy call and written back after it, so the
                ' record keeps its earlier value whatever the call does to it.
                Dim VehicleTypeID = PickupRecord.Vehicle_Type
                Dim WaybillRecordsNew As List(Of WaybillRecord)
                Dim ClientInfo As New BusinessEntities.ClientInfo

                ClientInfo = SettingsService.GetClientInfo(False)
                Dim CallResponse As CallResponse
                ' With no waybills, the service gets a single new waybill from
                ' WaybillService.NewWaybillRecord(False); that waybill is never saved or linked
                ' afterward.
                If WaybillRecords Is Nothing OrElse WaybillRecords.Count = 0 Then
                    WaybillRecordsNew = New List(Of WaybillRecord)
                    WaybillRecordsNew.Add(WaybillService.NewWaybillRecord(False))
                    CallResponse = Proxy.SubmitPickupRequest(ClientInfo, PickupRecord, VehicleType, WaybillRecordsNew)
                Else
                    CallResponse = Proxy.SubmitPickupRequest(ClientInfo, PickupRecord, VehicleType, WaybillRecords)
                End If
                PickupRecord.Vehicle_Type = VehicleTypeID


                If CallResponse.Result Then
                    Dim Response_Data As String
                    Dim xmlDoc As XmlDocument
                    Dim Reference As XmlNode
                    Dim CollectionGUIDXML As XmlNode
                    Dim CollectionGUIDVal As Guid
                    ' On success AdditionalData holds XML with Reference and CollectionGUID
                    ' elements. The GUID text must be in a form the Guid constructor accepts, or
                    ' it throws FormatException.
                    Response_Data = CallResponse.AdditionalData

                    xmlDoc = New XmlDocument
                    xmlDoc.LoadXml(Response_Data)
                    Reference = xmlDoc.SelectSingleNode("//Reference")
                    CollectionGUIDXML = xmlDoc.SelectSingleNode("//CollectionGUID")

                    PickupRecord.Collection_Reference = Reference.InnerXml
                    CollectionGUIDVal = New Guid(CollectionGUIDXML.InnerXml)
                    PickupRecord.CollectionGUID = CollectionGUIDVal
                    ' The pickup must be saved first, because each waybill's Pickup_ID is read
                    ' from PickupRecord.ID after this save.
                    SavePickupRecord(PickupRecord, DB)
                    'Need to update the waybills
                    If WaybillRecords IsNot Nothing AndAlso WaybillRecords.Count > 0 Then
                        ' Only the caller's waybills are linked, each getting the pickup ID and
                        ' collection GUID and being saved through the shared DB.
                        For Each Waybill As WaybillRecord In WaybillRecords
                            Waybill.Pickup_ID = PickupRecord.ID
                            Waybill.CollectionGUID = CollectionGUIDVal
                            WaybillService.SaveWaybillRecord(DB, Waybill, False, False, False, False)
                        Next
                    End If

                Else

                    ' A non-empty description becomes a thrown ValidationException, which leaves
                    ' both Using blocks without reaching CompleteTransaction.
                    If Not String.IsNullOrEmpty(CallResponse.Description) Then
                        Throw New ValidationException(CallResponse.Description)
                    Else

                        ' CType converts the text as a number, so AdditionalData is expected to
                        ' hold the enum's numeric value. For example, "2" gives the member whose
                        ' value is 2, and that member's name becomes the error code.
                        Dim Result As Enums.PickupValidationResult = CType(CallResponse.AdditionalData, Enums.PickupValidationResult)
                        Response.AddErrorCode(New ErrorCode(Result.ToString, Nothing))
                    End If

                End If

                DB.DB.CompleteTransaction()
            End Using
        End Using
        Return Response


    End Function

    ''' <summary>
    ''' Example: a RequestDate at 10:30 searches from that day's midnight up to, but not including,
    ''' the next midnight.
    ''' </summary>
    Public Shared Function IsPickupRequestedForDate(RequestDate As Date) As Boolean
        Using DB As New DBMain(False)
            ' Any requested pickup on the same day, whatever its time; the default pickup is no request.
            Dim Options As New SearchOptions("DefaultPickup", False)
            Options.FilterOptions.Add(New FilterByOptions("Pickup_Date", FilterByOptions.FilterOperatorOptions.GreaterThanOrEquals, RequestDate.Date))
            Options.FilterOptions.Add(New FilterByOptions("Pickup_Date", FilterByOptions.FilterOperatorOptions.LessThan, RequestDate.Date.AddDays(1)))
            Dim Records = DB.DB.SelectAll(Of PickupRecord)(Options)
            Return Records.Count > 0

        End Using

    End Function

    ''' <summary>
    ''' Only tells the remote service to cancel; the local pickup record is neither changed nor
    ''' deleted here.
    ''' </summary>
    Public Shared Sub CancelPickupRecord(PickupRecord As PickupRecord)
        Using Proxy As New Clicktoship.Lib.Proxy.Client
            Proxy.CancelPickup(SettingsService.GetClientInfo(False), PickupRecord)
        End Using


    End Sub

    ''' <summary>
    ''' By default the stored default pickup is left out; pass False to include it.
    ''' </summary>
    Public Shared Function GetAllPickupRecords(Optional ExcludeDefaultPickup As Boolean = True) As List(Of PickupRecord)
        Using DB As New DBs.DBMain(False)
            Dim Options As New SearchOptions
            If ExcludeDefaultPickup Then Options.FilterOptions.Add(New FilterByOptions("DefaultPickup", FilterByOptions.FilterOperatorOptions.EqualsTo, False))
            Return DB.DB.SelectAll(Of PickupRecord)(Options)
        End Using
    End Function

    Public Shared Function GetDefaultPickupRecord() As PickupRecord
        Using DB As New DBs.DBMain(False)
            ' SingleOrDefault gives Nothing when no default pickup exists and throws when there is
            ' more than one.
            Return DB.DB.SelectAll(Of PickupRecord)(New SearchOptions("DefaultPickup", True)).SingleOrDefault
        End Using
    End Function

    ''' <summary>
    ''' Falls back to an unsaved pickup for today, with pickup at 11:00, closure at 16:00 and area
    ''' Reception. Its ID is not set, so SavePickupRecord adds it as a new record.
    ''' </summary>
    Public Shared Function GetDefaultOrNewPickupRecord() As PickupRecord
        Dim PickupRecord As PickupRecord = GetDefaultPickupRecord()
        If PickupRecord IsNot Nothing Then
            Return PickupRecord
        Else
            PickupRecord = New PickupRecord
            PickupRecord.Pickup_Date = Now
            PickupRecord.Ts = Now
            PickupRecord.Closure_Time = New DateTime(Today.Year, Today.Month, Today.Day, 16, 0, 0)
            PickupRecord.Pickup_Time = New DateTime(Today.Year, Today.Month, Today.Day, 11, 0, 0)
            PickupRecord.Pickup_Area = "Reception"

            Return PickupRecord
        End If
    End Function

    Public Shared Function GetAllVehicleTypes() As List(Of VehicleRecord)
        Using DB As New DBMain(False)
            Return DB.DB.SelectAll(Of VehicleRecord)
        End Using
    End Function

End Class

End Namespace
