Imports System.Text
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports Elsazo.ClientApps.ClicktoShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClicktoShip.Lib.Services

Namespace Services

    ''' <summary>
    ''' Collects ErrorCode entries as each Validate method is called on the same instance; nothing
    ''' is cleared, so the results of all calls accumulate until HasErrors or ErrorCodes is read.
    ''' </summary>
    Public Class ValidationSession
        Private _ErrorCodes As List(Of ErrorCode) = Nothing
        Public ReadOnly Property HasErrors As Boolean
            Get
                Return (_ErrorCodes IsNot Nothing AndAlso _ErrorCodes.Count > 0)
            End Get
        End Property

        ''' <summary>
        ''' Returns the live list, so anything a caller adds to or removes from it changes this
        ''' session's result.
        ''' </summary>
        Public ReadOnly Property ErrorCodes As List(Of ErrorCode)
            Get
                Return _ErrorCodes
            End Get
        End Property

        ''' <summary>
        ''' Serialises each code with ToText followed by "!!"; codes A and B give "A!!B!!", which
        ''' ToErrorCodes turns back into a list.
        ''' </summary>
        Public ReadOnly Property ErrorCodesText As String
            Get
                If _ErrorCodes IsNot Nothing AndAlso _ErrorCodes.Count > 0 Then
                    Dim sb As New StringBuilder
                    For Each ErrorCode As ErrorCode In _ErrorCodes
                        sb.Append(ErrorCode.ToText)
                        sb.Append("!!")
                    Next
                    Return sb.ToString
                End If
                Return String.Empty
            End Get
        End Property

        Public Sub New()
            _ErrorCodes = New List(Of ErrorCode)
        End Sub
        Public Shared Function ToErrorCodes(ErrorText As String) As List(Of ErrorCode)
            Dim ErrorCodes As List(Of ErrorCode) = New List(Of ErrorCode)

            ' RemoveEmptyEntries drops the empty piece after the trailing "!!", so "A!!B!!" yields
            ' exactly two codes, and an empty string yields an empty list.
            For Each line As String In ErrorText.Split(New String() {"!!"}, StringSplitOptions.RemoveEmptyEntries)

                ErrorCodes.Add(ErrorCode.FromText(line))
            Next
            Return ErrorCodes
        End Function

        ''' <summary>
        ''' Adds at most one error per call, as each failing branch exits. An omitted PickupDate is
        ''' Date.MinValue, so the combined time lies in the past and fails unless ValidatePastTime
        ''' is False.
        ''' </summary>
        Public Sub ValidatePickupTimes(PickupTime As Date, CloseTime As Date, Optional PickupDate As Date = Nothing, Optional ValidatePastTime As Boolean = True)
            ' Rebuilds a full date and time from the date part of PickupDate and the short time of
            ' PickupTime, parsed back with CDate under the current culture.
            If (CDate(PickupDate.ToString("d") & " " & FormatDateTime(PickupTime, DateFormat.ShortTime)) > Date.Now) Or Not ValidatePastTime Then
                ' Today.AddDays(7) is midnight seven days ahead; if today is the 10th, a pickup on
                ' the 17th at 00:00 passes but the 17th at 09:00 gets PickupTimeWithin7Days.
                If CDate(PickupDate.ToString("d") & " " & FormatDateTime(PickupTime, DateFormat.ShortTime)) > Today.AddDays(7) Then
                    _ErrorCodes.Add(New ErrorCode("PickupTimeWithin7Days", Nothing))
                    Exit Sub
                ElseIf Hour(PickupTime) <> 0 And Hour(CloseTime) <> 0 Then
                    ' The two short-time strings are compared as text rather than as times; with a
                    ' zero-padded 24-hour pattern, "14:30" > "12:00" gives
                    ' PickupTimeAfterClosureTime.
                    If FormatDateTime(PickupTime, DateFormat.ShortTime) > (FormatDateTime(CloseTime, DateFormat.ShortTime)) Then
                        _ErrorCodes.Add(New ErrorCode("PickupTimeAfterClosureTime", Nothing))
                        Exit Sub
                    End If
                Else
                    _ErrorCodes.Add(New ErrorCode("PickupTimeClostTimeShouldBeSet", Nothing))
                    Exit Sub
                End If
            Else
                _ErrorCodes.Add(New ErrorCode("PickupTimeCannotBeInPast", Nothing))
            End If
        End Sub
        ''' <summary>
        ''' Applies only when the receiver country is set, resolves to a record, and that record has
        ''' short codes both enabled and enforced; a ShortCode of only whitespace counts as missing.
        ''' </summary>
        Public Sub ValidateShortCode(WaybillRecord As WaybillRecord)
            If Not String.IsNullOrEmpty(WaybillRecord.Rcpt_Country) Then
                Dim ShortCodeData As CountryRecord = AddressService.ResolveCountry(WaybillRecord.Rcpt_Country)
                If ShortCodeData IsNot Nothing Then
                    If ShortCodeData.ShortCodeEnabled AndAlso ShortCodeData.ShortCodeEnforced Then
                        If String.IsNullOrEmpty(If(String.IsNullOrEmpty(WaybillRecord.ShortCode), String.Empty, WaybillRecord.ShortCode.Trim)) Then
                            _ErrorCodes.Add(New ErrorCode("ShortCodeRequired", Nothing))
                        End If

                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Shipper and receiver are checked independently, so one call can add up to two errors.
        ''' </summary>
        Public Sub ValidateEmailNotifications(WaybillRecord As WaybillRecord)
            If WaybillRecord.Notify_Shipper_Delivery Or WaybillRecord.Notify_Shipper_Shipping Then
                If String.IsNullOrEmpty(WaybillRecord.Shpr_Email) Then
                    _ErrorCodes.Add(New ErrorCode("ShipperEmailIsRequired", Nothing))
                End If
            End If
            If WaybillRecord.Notify_Receiver_Delivery Or WaybillRecord.Notify_Receiver_Shipping Then
                If String.IsNullOrEmpty(WaybillRecord.Rcpt_Email) Then
                    _ErrorCodes.Add(New ErrorCode("ReceiverEmailIsRequired", Nothing))
                End If
            End If
        End Sub

        ''' <summary>
        ''' The applicable rule may name a validator type; it is found with Type.GetType, so the
        ''' name must be resolvable from here (assembly-qualified unless in this assembly or the
        ''' core library), and created through a public parameterless constructor.
        ''' </summary>
        Public Sub ValidateGstRules(WaybillRecord As WaybillRecord)
            Dim ProductRecord As ProductRecord = LookupListsService.GetByProductCodeProductRecord(WaybillRecord.Product)
            Dim GstRuleRecord As GstRuleRecord = LookupListsService.GetApplicableGstRule(WaybillRecord, ProductRecord)
            If GstRuleRecord.IsNotNull AndAlso GstRuleRecord.AdditionalPropertiesValidatorName.IsNotNullOrEmpty Then
                ' The created object must implement IGstRuleValidator; its returned codes are
                ' appended to this session.
                Dim GstRuleValidator As GstRulesValidators.IGstRuleValidator = Activator.CreateInstance(System.Type.GetType(GstRuleRecord.AdditionalPropertiesValidatorName), False)
                Dim ValidationErrorCodes As List(Of ErrorCode) = GstRuleValidator.Validate(WaybillRecord)
                If ValidationErrorCodes IsNot Nothing AndAlso ValidationErrorCodes.Count > 0 Then
                    _ErrorCodes.AddRange(ValidationErrorCodes)
                End If
            End If
        End Sub

        Public Sub ValidateCustomsValue(CustomsValue As Single)
            ' Zero is rejected as well as negative values.
            If CustomsValue <= 0 Then
                _ErrorCodes.Add(New ErrorCode("CustomsValueShouldBeGreaterThanZero", Nothing))
            End If
        End Sub

        Public Sub ValidateShieldCustomsValue(ConvertedCustomsValueToUSD As Single, MinShieldValue As Single, MaxShieldValue As Single)
            ' Both bounds are inclusive: with 100 and 5000, a value of 5000 passes and 5000.01
            ' fails; the bounds are passed formatted to two decimals as message arguments.
            If Not (ConvertedCustomsValueToUSD >= MinShieldValue AndAlso ConvertedCustomsValueToUSD <= MaxShieldValue) Then
                _ErrorCodes.Add(New ErrorCode("ShieldValueOutOfShieldRange", {FormatNumber(MinShieldValue, 2), FormatNumber(MaxShieldValue, 2)}))
            End If
        End Sub
        Public Sub ValidateShipperRefRequired(ShipperReference As String)
            If String.IsNullOrEmpty(ShipperReference) Then
                _ErrorCodes.Add(New ErrorCode("ShipperReferenceIsRequired", Nothing))
            End If
        End Sub

        Public Sub ValidatePaymentType(PaymentType As String, ShprEntity As String, RcptEntity As String, AccountEntity As String)

            ' Only payment type "C" is checked, requiring the consignee entity to equal the
            ' account entity; every other type adds no error.
            Select Case PaymentType

                Case "C"
                    If Not (RcptEntity = AccountEntity) Then
                        _ErrorCodes.Add(New ErrorCode("InvalidConsigneeAddressForPaymentType", Nothing))

                    End If
            End Select

        End Sub

        Public Sub ValidateDomestic(ShprCountry As String, ConsCountry As String, Optional IsRoadFrieght As Boolean = False)

            ' Road freight is exempt; otherwise shipper and consignee countries must match.
            If ShprCountry <> ConsCountry And IsRoadFrieght = False Then
                _ErrorCodes.Add(New ErrorCode("ShipperConsigneeCountriesShouldBeTheSameForDOMShipments", Nothing))
            End If

        End Sub
        Public Sub ValidateInternational(ShprCountry As String, ConsCountry As String, Optional IsRoadFrieght As Boolean = False)
            ' The reverse of ValidateDomestic: the countries must differ unless the shipment is
            ' road freight.
            If ShprCountry = ConsCountry Then

                If IsRoadFrieght = False Then
                    _ErrorCodes.Add(New ErrorCode("ShipperConsigneeCountriesShouldBeDifferentForEXPShipments", Nothing))
                End If
            End If
        End Sub

        Public Sub ValidateShipperCountry(ShipperCountry As String)
            ' Compares case-insensitively with the configured country code; ShipperCountry must
            ' not be Nothing, since Equals is called on it.
            If Not ShipperCountry.Equals(SettingsService.GetSettings.Country_Code, StringComparison.InvariantCultureIgnoreCase) Then
                _ErrorCodes.Add(New ErrorCode("InvalidShipperCountry", Nothing))
            End If
        End Sub
        Public Sub ValidateReceiverCountry(ReceiverCountry As String)
            ' Same rule as the shipper check, against the same configured country code.
            If Not ReceiverCountry.Equals(SettingsService.GetSettings.Country_Code, StringComparison.InvariantCultureIgnoreCase) Then
                _ErrorCodes.Add(New ErrorCode("InvalidConsigneeCountry", Nothing))
            End If
        End Sub

        ''' <summary>
        ''' Applies only when Services contains the text "COD" (case-sensitive substring). A value
        ''' of zero or less stops further checks; otherwise the currency rule depends on the mode
        ''' and on whether ProductGroup is "EXP".
        ''' </summary>
        Public Sub ValidateCOD(Services As String, ProductGroup As String, CodValue As Double, CodCurrency As String, Origin As String, Destination As String)
            Select Case DBSettingsService.Mode
                ' In this mode an EXP shipment must use USD, and any other group the configured
                ' default currency.
                Case DBs.Enums.ModeEnum.KMDomestic

                    If Services.Contains("COD") Then
                        If CodValue <= 0 Then
                            _ErrorCodes.Add(New ErrorCode("CODValueShouldBeGreaterThanZero", Nothing))
                        Else
                            If ProductGroup = "EXP" Then
                                If Not CodCurrency = "USD" Then
                                    _ErrorCodes.Add(New ErrorCode("CODCurrencyInUSDForEXP", Nothing))
                                End If
                            Else
                                If Not CodCurrency = SettingsService.GetSettings.Default_Currency Then
                                    _ErrorCodes.Add(New ErrorCode("CODCurrencyInDefaultCurrencyForDOM", Nothing))
                                End If
                            End If
                        End If
                    End If
                Case Else
                    If Services.Contains("COD") Then
                        If CodValue <= 0 Then
                            _ErrorCodes.Add(New ErrorCode("CODValueShouldBeGreaterThanZero", Nothing))
                        Else
                            ' Outside that mode, an EXP currency is accepted only if the lookup
                            ' allows it for the destination; non-EXP still needs the default
                            ' currency.
                            If ProductGroup = "EXP" Then
                                If LookupListsService.IsAllowedCodCurrencyForEntity(Destination, CodCurrency, AllowedForTypeEnum.Destination) = False Then
                                    _ErrorCodes.Add(New ErrorCode("CODCurrencyNotAllowedForDestination", Nothing))
                                End If
                            Else
                                If Not CodCurrency = SettingsService.GetSettings.Default_Currency Then
                                    _ErrorCodes.Add(New ErrorCode("CODCurrencyInDefaultCurrencyForDOM", Nothing))
                                End If
                            End If
                        End If
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' Runs the address resolver and copies its error codes into this session;
        ''' AddressResolverData is passed ByRef to this method.
        ''' </summary>
        Public Sub ValidateAddress(ByRef AddressResolverData As BusinessEntities.AddressResolverData, Optional Section As String = "Receiver", Optional IsShipper As Boolean = False)
            Dim result As FunctionResponse = AddressService.ResolveAddress(AddressResolverData, IsShipper)
            If result.HasErrors Then
                _ErrorCodes.AddRange(result.ErrorCodes)
            End If
        End Sub

        Public Sub ValidateAddressLine1(AddressLine1 As String)
            ' Nothing counts as empty and surrounding spaces are ignored, so " A " (trimmed to one
            ' character) adds AddressLine1MinLength.
            If (If(String.IsNullOrEmpty(AddressLine1), "", AddressLine1.Trim).Length < 2) Then
                _ErrorCodes.Add(New ErrorCode("AddressLine1MinLength", Nothing))
            End If
        End Sub

        ''' <summary>
        ''' Dispatches on DataType; a type not listed below adds no error. FriendlyName is passed to
        ''' each error so the message can name the field.
        ''' </summary>
        Public Sub ValidateControl(ControlText As String, FriendlyName As String, Optional DataType As Enums.DataType = Enums.DataType.ControlText, Optional AllowEmpty As Boolean = False, Optional ControlText2 As String = "", Optional ControlText3 As String = "")
            Dim ParsedText As New StringBuilder
            Dim CurrentStringLocation As Integer = 1

            Select Case DataType

                Case Enums.DataType.ControlDate
                    Dim ParsedDate As Date
                    If String.IsNullOrEmpty(ControlText) Then
                        If Not AllowEmpty Then
                            _ErrorCodes.Add(New ErrorCode("ValueCannotBeEmpty", {FriendlyName}))
                        End If
                    ElseIf Not Date.TryParse(ControlText, ParsedDate) Then
                        _ErrorCodes.Add(New ErrorCode("ValueInvalidDateFormat", {FriendlyName}))
                    ElseIf ParsedDate.Date < Date.Today Then
                        _ErrorCodes.Add(New ErrorCode("ValueCannotBeInThePast", {FriendlyName}))
                    End If

                Case Enums.DataType.ControlNumeric
                    ' In VB, Nothing = "" is True, so Nothing counts as empty here as well; a
                    ' non-empty value must parse with NumberStyles.Number under the current
                    ' culture.
                    If (Not AllowEmpty) And ControlText = "" Then
                        _ErrorCodes.Add(New ErrorCode("ValueCannotBeEmpty", {FriendlyName}))
                    Else
                        Dim OutPut As Double
                        If (ControlText <> "") And (Not Double.TryParse(ControlText, Globalization.NumberStyles.Number, System.Globalization.CultureInfo.CurrentCulture.NumberFormat, OutPut)) Then
                            _ErrorCodes.Add(New ErrorCode("ValueCannotBeNonNumeric", {FriendlyName}))
                        End If
                    End If

                Case Enums.DataType.ControlText
                    If ControlText Is Nothing Then
                        ControlText = ""
                    End If
                    If (Not AllowEmpty) And ControlText = "" Then
                        _ErrorCodes.Add(New ErrorCode("ValueCannotBeEmpty", {FriendlyName}))
                    End If

                Case Enums.DataType.ControlEmail
                    If ControlText Is Nothing Then
                        ControlText = ""
                    End If
                    If (Not AllowEmpty) And ControlText = "" Then
                        _ErrorCodes.Add(New ErrorCode("ValueCannotBeEmpty", {FriendlyName}))
                    Else
                        If (ControlText <> "") And (Not IsValidEmailFormat(ControlText)) Then
                            _ErrorCodes.Add(New ErrorCode("ValueInvalidEmailFormat", {FriendlyName}))
                        End If
                    End If

                Case Enums.DataType.ControlPhone
                    If ControlText Is Nothing Then
                        ControlText = ""
                    End If
                    If (Not AllowEmpty) And ControlText = "" Then
                        _ErrorCodes.Add(New ErrorCode("ValueCannotBeEmpty", {FriendlyName}))
                    Else
                        ' Removes the separators + ( ) space - and / by appending each run between
                        ' them: "(02) 123-456" becomes "02123456", which parses as a number.
                        For i As Integer = 1 To ControlText.Length
                            If ControlText.Substring(i - 1, 1) = "+" Or ControlText.Substring(i - 1, 1) = "(" Or ControlText.Substring(i - 1, 1) = ")" Or ControlText.Substring(i - 1, 1) = " " Or ControlText.Substring(i - 1, 1) = "-" Or ControlText.Substring(i - 1, 1) = "/" Then
                                ParsedText.Append(ControlText.Substring(CurrentStringLocation - 1, Math.Min(ControlText.Length, i - CurrentStringLocation)))
                                CurrentStringLocation = i + 1
                            End If
                        Next
                        ParsedText.Append(ControlText.Substring(CurrentStringLocation - 1, ControlText.Length - CurrentStringLocation + 1))
                        ' If nothing is left (e.g. "---"), the original text is kept and fails the
                        ' numeric parse below, adding ValueInvalidPhoneNumberCharacters; so does
                        ' any letter left behind.
                        If ParsedText.ToString <> "" Then
                            ControlText = ParsedText.ToString
                        End If
                        Dim OutPut As Double
                        If (ControlText <> "") And (Not Double.TryParse(ControlText, Globalization.NumberStyles.Number, System.Globalization.CultureInfo.CurrentCulture.NumberFormat, OutPut)) Then
                            _ErrorCodes.Add(New ErrorCode("ValueInvalidPhoneNumberCharacters", {FriendlyName}))
                        End If
                    End If

            End Select

        End Sub

        Public Function IsValidEmailFormat(Email As String) As Boolean
            Return Email.IsValidEmail
        End Function


        ''' <summary>
        ''' Adds NonServiceableShprCity whichever party's city is checked.
        ''' </summary>
        Public Sub ValidateCityServiceability(City As String, Country As String)
            If AddressService.CheckServicableCity(City, Country) = False Then
                _ErrorCodes.Add(New ErrorCode("NonServiceableShprCity", Nothing))
            End If
        End Sub

    End Class

End Namespace
