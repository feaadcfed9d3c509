' Normalises a free-form phone number and matches it against the SysPhoneNumberingPlans table to
' fill in the parsed fields of a PhoneNumberResolveData. The public ResolvePhone and
' ResolvePhoneAsync start their private counterparts with a retry count of 0. The private versions
' keep only digits, drop leading zeros, and may put the country's InternationalCallingPrefix in
' front. They then look up the plan whose CNS is the longest numeric prefix of the number. When
' the number is too long or no plan matches, a leading prefix is stripped, written back to
' PhoneNumber, and the whole routine runs again, at most three nested times; the synchronous
' version reports through a Boolean and its ByRef argument, the asynchronous one through a
' CallResponse.
Imports System.Data.Entity
Imports System.Threading.Tasks
Imports Elsazo.Core
Imports Elsazo.DbModels.SysData

Public Class PhoneHelper

    ''' <summary>
    ''' Supplies CountryHelper for the country lookup and the SysPhoneNumberingPlans set that every
    ''' plan query reads; it is set once in the constructor.
    ''' </summary>
    Private _dal As SysDataModel
    Sub New(ByVal SysDataDal As SysDataModel)
        _dal = SysDataDal
    End Sub

    ''' <summary>
    ''' Starts the retry counter at zero. On False the reason is in ErrorDescription, and on any
    ''' outcome PhoneNumber may have been shortened by the retry steps.
    ''' </summary>
    Function ResolvePhone(ByRef SysPhoneNumberResolveData As PhoneNumberResolveData) As Boolean
        Return ResolvePhone(SysPhoneNumberResolveData, 0)
    End Function

    ''' <summary>
    ''' Starts the retry counter at zero. The CallResponse's Result flag plays the role of the
    ''' Boolean returned by ResolvePhone, and ResultObject holds the data.
    ''' </summary>
    Async Function ResolvePhoneAsync(ByVal SysPhoneNumberResolveData As PhoneNumberResolveData) As Task(Of CallResponse(Of PhoneNumberResolveData))
        Return Await ResolvePhoneAsync(SysPhoneNumberResolveData, 0)
    End Function

    ''' <summary>
    ''' RetryCount counts the prefix-stripping reruns made so far. Each rerun calls this method
    ''' again with the count raised by one, and no rerun is made once the count would exceed 3.
    ''' </summary>
    Private Function ResolvePhone(ByRef SysPhoneNumberResolveData As PhoneNumberResolveData, RetryCount As Integer) As Boolean
        If SysPhoneNumberResolveData Is Nothing Then
            ' Because the argument is ByRef, the caller's variable receives this new object, so
            ' ErrorDescription can still be read after a Nothing input.
            SysPhoneNumberResolveData = New PhoneNumberResolveData With {.ErrorDescription = "Phone number is required."}
            Return False
        End If

        Dim StartsWithZero As Boolean = False
        Dim PhoneNumberWithoutZerosAndDash As String = SysPhoneNumberResolveData.PhoneNumber
        If String.IsNullOrWhiteSpace(PhoneNumberWithoutZerosAndDash) Then
            SysPhoneNumberResolveData.ErrorDescription = "Phone number is required."
            Return False
        End If

        'Number starts with zero but with additional zero after that... is maybe internal number of some country without area code
        'ignore them
        If PhoneNumberWithoutZerosAndDash.Length > 1 AndAlso
            PhoneNumberWithoutZerosAndDash(0) = "0"c AndAlso PhoneNumberWithoutZerosAndDash(1) <> "0"c Then
            ' The test runs on the raw text, so "030 1234" sets the flag while "(0)30 1234" and
            ' "0030 1234" do not.
            StartsWithZero = True
        End If

        ' Keeps only digits and drops every zero before the first non-zero digit, while zeros
        ' after it are kept. For "+49 (0)30-12" the result is "4903012", and for "0030 12" it is
        ' "3012".
        Dim PhoneNumberOnlyNumbers As String = String.Empty
        'Remove all other chars for phone number
        For Each c In PhoneNumberWithoutZerosAndDash
            If Char.IsDigit(c) Then
                If String.IsNullOrEmpty(PhoneNumberOnlyNumbers) AndAlso c <> "0"c Then
                    PhoneNumberOnlyNumbers &= c
                Else
                    If Not String.IsNullOrEmpty(PhoneNumberOnlyNumbers) Then
                        PhoneNumberOnlyNumbers &= c
                    End If
                End If
            End If
        Next

        Dim Country As SysCountry = Nothing
        Dim PhoneNumberingPlan As SysPhoneNumberingPlan = Nothing
        Dim addedRegionalCode As Boolean = False
        Dim addedInternationalCode As Boolean = False

        ' The country found for CountryCode decides which InternationalCallingPrefix is used
        ' below. With no country, no prefix is added or stripped anywhere in this method.
        Call _dal.CountryHelper.TryGetCountry(SysPhoneNumberResolveData.CountryCode, Country)

        If StartsWithZero AndAlso Country IsNot Nothing Then
            ' Rebuilds the number with its leading zero kept and the prefix in front: with prefix
            ' 49 and digits "301234567" this gives "490301234567".
            Dim NewPhoneRegionalCode = "0" & PhoneNumberOnlyNumbers
            NewPhoneRegionalCode = Country.InternationalCallingPrefix.ToString & NewPhoneRegionalCode

            ' A result still under 7 characters gets the prefix a second time, so "4901" becomes
            ' "494901".
            If NewPhoneRegionalCode.Length < 7 Then
                NewPhoneRegionalCode = Country.InternationalCallingPrefix.ToString & NewPhoneRegionalCode
            End If

            Dim int64List = New List(Of Int64)
            ' Candidate keys are the leading 2 to Length-2 characters, converted to Int64 on Add.
            ' For "490301234567" they are 49, 490, 4903 and so on up to 4903012345, so the last
            ' two digits are never part of a key.
            For i As Integer = 2 To NewPhoneRegionalCode.Length - 2
                int64List.Add(NewPhoneRegionalCode.Remove(i))
            Next

            ' Among plans whose CNS equals a candidate, and leaving out Type "SAC" and "COU",
            ' picks the largest CNS. When the string does not start with 0, a larger candidate is
            ' a longer prefix, so this is the longest match.
            PhoneNumberingPlan = _dal.SysPhoneNumberingPlans.
            Where(Function(o) int64List.Contains(o.CNS) And
                              Not {"SAC", "COU"}.Contains(o.Type)
            ).OrderByDescending(Function(o) o.CNS).
            FirstOrDefault()

            If PhoneNumberingPlan IsNot Nothing Then
                ' Only a match keeps the zero-kept form; otherwise the code below starts again
                ' from the plain digits.
                PhoneNumberWithoutZerosAndDash = NewPhoneRegionalCode
            End If
        End If

        ' Reached with no plan when the input had no single leading zero, when the country is
        ' unknown, or when the zero-kept form matched nothing.
        If PhoneNumberingPlan Is Nothing Then
            'Same with Country without Regional code
            PhoneNumberWithoutZerosAndDash = PhoneNumberOnlyNumbers

            If Country IsNot Nothing Then
                ' Digits not already starting with the prefix get it prepended and
                ' addedInternationalCode set, so "301234567" becomes "49301234567". Digits that
                ' already start with it are prefixed again only when under 7 characters, and then
                ' without setting the flag.
                If PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) <> 0 Then
                    addedInternationalCode = True
                    PhoneNumberWithoutZerosAndDash = CStr(Country.InternationalCallingPrefix) & PhoneNumberWithoutZerosAndDash
                ElseIf PhoneNumberWithoutZerosAndDash.Length < 7 Then
                    PhoneNumberWithoutZerosAndDash = CStr(Country.InternationalCallingPrefix) & PhoneNumberWithoutZerosAndDash
                End If
            End If

            ' Length is measured after any prefix was added, so a short local number can pass here
            ' once the prefix brings it to 7 characters.
            If PhoneNumberWithoutZerosAndDash.Length < 7 Then
                SysPhoneNumberResolveData.ErrorDescription = "Phone number is too short."
                Return False
            End If

            ' Over 16 characters, a leading prefix is cut off, written back to PhoneNumber, and
            ' the whole method reruns on that value. The rerun adds the prefix again when the rest
            ' no longer starts with it, so a number that stays too long ends here with the error
            ' once RetryCount passes 3.
            If PhoneNumberWithoutZerosAndDash.Length > 16 Then

                Dim Prefix As String = Nothing

                If Country IsNot Nothing AndAlso PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) = 0 Then
                    Prefix = Country.InternationalCallingPrefix.ToString()
                    PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                    SysPhoneNumberResolveData.PhoneNumber = PhoneNumberWithoutZerosAndDash
                    RetryCount += 1
                    If RetryCount <= 3 Then
                        Return ResolvePhone(SysPhoneNumberResolveData, RetryCount)
                    End If
                End If

                SysPhoneNumberResolveData.ErrorDescription = "Phone number is too long."
                Return False
            End If


            ' Same candidate keys as in the zero path, now built from the digits with the prefix;
            ' this is the main lookup.
            Dim int64List = New List(Of Int64)
            For i As Integer = 2 To PhoneNumberWithoutZerosAndDash.Length - 2
                int64List.Add(PhoneNumberWithoutZerosAndDash.Remove(i))
            Next

            PhoneNumberingPlan = _dal.SysPhoneNumberingPlans.
            Where(Function(o) int64List.Contains(o.CNS) And
                              Not {"SAC", "COU"}.Contains(o.Type)
            ).OrderByDescending(Function(o) o.CNS).
            FirstOrDefault()

            ' When the digits already began with the prefix and nothing matched, those leading
            ' digits are tried as part of the national number. The prefix is put in front once
            ' more and the lookup repeated, and addedRegionalCode records that this was done.
            If Not addedInternationalCode AndAlso Country IsNot Nothing AndAlso
                PhoneNumberingPlan Is Nothing Then

                addedRegionalCode = True
                PhoneNumberWithoutZerosAndDash = CStr(Country.InternationalCallingPrefix) & PhoneNumberWithoutZerosAndDash
                int64List = New List(Of Int64)
                For i As Integer = 2 To PhoneNumberWithoutZerosAndDash.Length - 2
                    int64List.Add(PhoneNumberWithoutZerosAndDash.Remove(i))
                Next

                PhoneNumberingPlan = _dal.SysPhoneNumberingPlans.
                Where(Function(o) int64List.Contains(o.CNS) And
                                  Not {"SAC", "COU"}.Contains(o.Type)
                ).OrderByDescending(Function(o) o.CNS).
                FirstOrDefault()
            End If

            If PhoneNumberingPlan Is Nothing Then

                Dim Prefix As String = Nothing

                ' If the number now starts with the prefix twice, both copies are removed and the
                ' rest is rerun: for prefix 49 and digits "4930...", the string "494930..."
                ' becomes "30...". The GoTo skips the rerun once RetryCount passes 3, so that the
                ' warning below is logged.
                If addedRegionalCode AndAlso Country IsNot Nothing AndAlso
                    PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String) & CType(Country.InternationalCallingPrefix, String)) = 0 Then

                    Prefix = Country.InternationalCallingPrefix.ToString() & Country.InternationalCallingPrefix.ToString()
                    PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                    SysPhoneNumberResolveData.PhoneNumber = PhoneNumberWithoutZerosAndDash
                    RetryCount += 1
                    If RetryCount > 3 Then GoTo RetryExcceeded
                    Return ResolvePhone(SysPhoneNumberResolveData, RetryCount)

                ElseIf Not addedInternationalCode AndAlso Country IsNot Nothing AndAlso
                    PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) = 0 Then

                    Prefix = Country.InternationalCallingPrefix.ToString()
                    PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                    SysPhoneNumberResolveData.PhoneNumber = PhoneNumberWithoutZerosAndDash
                    RetryCount += 1

                    If RetryCount <= 3 Then
                        Return ResolvePhone(SysPhoneNumberResolveData, RetryCount)
                    End If
                End If

' Reached by falling through or through the GoTo. The warning with the last rewritten PhoneNumber
' is written only when the retry limit was hit, while the error text is set in every case.
RetryExcceeded:
                If RetryCount > 3 Then
                    CoreLogger.Get(Me.GetType).Warn("Wrong Phone Number:" & SysPhoneNumberResolveData.PhoneNumber)
                End If

                SysPhoneNumberResolveData.ErrorDescription = "Could not find a matching phone numbering plan."
                Return False
            End If
        End If

        ' Cuts off as many characters as the matched plan's InternationalCode has digits, then
        ' AreaCodeLength more. With InternationalCode 49, AreaCodeLength 2 and number
        ' "49301234567", the remainder is "1234567".
        Dim NationalSignificantNumber = PhoneNumberWithoutZerosAndDash.Substring(PhoneNumberingPlan.InternationalCode.ToString.Length) _
            .Substring(PhoneNumberingPlan.AreaCodeLength)
        If NationalSignificantNumber.Length < PhoneNumberingPlan.MinSubNoLength Then
            SysPhoneNumberResolveData.ErrorDescription = "Number has missing digits."
            Return False
        End If

        ' With too many digits after the area code, a leading prefix is stripped and the method
        ' rerun, as in the length check above and under the same retry limit, before it fails with
        ' the extra-digits error.
        If NationalSignificantNumber.Length > PhoneNumberingPlan.MaxSubNoLength Then

            Dim Prefix As String = Nothing

            If Country IsNot Nothing AndAlso
                PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) = 0 Then

                Prefix = Country.InternationalCallingPrefix.ToString()
                PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                SysPhoneNumberResolveData.PhoneNumber = PhoneNumberWithoutZerosAndDash
                RetryCount += 1

                If RetryCount <= 3 Then
                    Return ResolvePhone(SysPhoneNumberResolveData, RetryCount)
                End If

            End If

            SysPhoneNumberResolveData.ErrorDescription = "Number has extra digits."
            Return False
        End If

        ' The fields are filled from the matched plan, and CountryCode is replaced by the plan's
        ' own. ParsedPhoneNumber holds the normalised digits including the prefix, plus the kept
        ' zero when the zero path matched.
        SysPhoneNumberResolveData.ParsedLocation = PhoneNumberingPlan.Location
        SysPhoneNumberResolveData.ParsedNumberShort = NationalSignificantNumber
        SysPhoneNumberResolveData.ErrorDescription = String.Empty
        SysPhoneNumberResolveData.CountryCode = PhoneNumberingPlan.CountryCode
        SysPhoneNumberResolveData.ParsedAreaCode = PhoneNumberingPlan.NationalSignificantNumber
        SysPhoneNumberResolveData.ParsedPhoneNumber = PhoneNumberWithoutZerosAndDash
        SysPhoneNumberResolveData.ParsedPhoneType = PhoneNumberingPlan.Type
        SysPhoneNumberResolveData.ParsedRegistrar = PhoneNumberingPlan.Registrar
        SysPhoneNumberResolveData.ParsedCountryNumber = PhoneNumberingPlan.InternationalCode

        Return True

    End Function

    ''' <summary>
    ''' Follows the private ResolvePhone step for step with the same limits, but awaits the database
    ''' calls and wraps every outcome in a CallResponse. Its ResultObject is the data being filled,
    ''' or a new object when the input is Nothing.
    ''' </summary>
    Private Async Function ResolvePhoneAsync(ByVal SysPhoneNumberResolveData As PhoneNumberResolveData, RetryCount As Integer) As Task(Of CallResponse(Of PhoneNumberResolveData))
        Dim Result = SysPhoneNumberResolveData
        If Result Is Nothing Then
            Result = New PhoneNumberResolveData With {.ErrorDescription = "Phone number is required."}
            Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = False}
        End If

        Dim StartsWithZero As Boolean = False
        Dim PhoneNumberWithoutZerosAndDash As String = Result.PhoneNumber
        If String.IsNullOrWhiteSpace(PhoneNumberWithoutZerosAndDash) Then
            Result.ErrorDescription = "Phone number is required."
            Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = False}
        End If

        'Number starts with zero but with additional zero after that... is maybe internal number of some country without area code
        'ignore them
        If PhoneNumberWithoutZerosAndDash.Length > 1 AndAlso
            PhoneNumberWithoutZerosAndDash(0) = "0"c AndAlso PhoneNumberWithoutZerosAndDash(1) <> "0"c Then
            ' As in the synchronous version, only a raw text whose first character is 0 and whose
            ' second is not sets this flag.
            StartsWithZero = True
        End If

        Dim PhoneNumberOnlyNumbers As String = String.Empty
        'Remove all other chars for phone number
        For Each c In PhoneNumberWithoutZerosAndDash
            If Char.IsDigit(c) Then
                If String.IsNullOrEmpty(PhoneNumberOnlyNumbers) AndAlso c <> "0"c Then
                    PhoneNumberOnlyNumbers &= c
                Else
                    If Not String.IsNullOrEmpty(PhoneNumberOnlyNumbers) Then
                        PhoneNumberOnlyNumbers &= c
                    End If
                End If
            End If
        Next

        Dim Country As SysCountry = Nothing
        Dim PhoneNumberingPlan As SysPhoneNumberingPlan = Nothing
        Dim addedRegionalCode As Boolean = False
        Dim addedInternationalCode As Boolean = False


        ' Only the response's ResultObject is used and its Result flag is not checked; a Nothing
        ' country turns off all prefix handling, as in the synchronous version.
        Dim countryResponse = Await _dal.CountryHelper.TryGetCountryAsync(Result.CountryCode)

        Country = countryResponse.ResultObject

        If StartsWithZero AndAlso Country IsNot Nothing Then
            Dim NewPhoneRegionalCode = "0" & PhoneNumberOnlyNumbers
            NewPhoneRegionalCode = Country.InternationalCallingPrefix.ToString & NewPhoneRegionalCode

            If NewPhoneRegionalCode.Length < 7 Then
                NewPhoneRegionalCode = Country.InternationalCallingPrefix.ToString & NewPhoneRegionalCode
            End If

            Dim int64List = New List(Of Int64)
            For i As Integer = 2 To NewPhoneRegionalCode.Length - 2
                int64List.Add(NewPhoneRegionalCode.Remove(i))
            Next

            ' FirstOrDefaultAsync from System.Data.Entity runs the same longest-CNS lookup as the
            ' synchronous query without blocking the caller.
            PhoneNumberingPlan = Await (From o In _dal.SysPhoneNumberingPlans
                                        Where int64List.Contains(o.CNS) And
                                  Not {"SAC", "COU"}.Contains(o.Type)) _
                                .OrderByDescending(Function(o) o.CNS) _
                                .FirstOrDefaultAsync()

            If PhoneNumberingPlan IsNot Nothing Then
                PhoneNumberWithoutZerosAndDash = NewPhoneRegionalCode
            End If
        End If

        ' From here to the end the steps match the synchronous version one for one. Each rerun
        ' awaits the nested call and returns its CallResponse unchanged.
        If PhoneNumberingPlan Is Nothing Then
            'Same with Country without Regional code
            PhoneNumberWithoutZerosAndDash = PhoneNumberOnlyNumbers

            If Country IsNot Nothing Then
                If PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) <> 0 Then
                    addedInternationalCode = True
                    PhoneNumberWithoutZerosAndDash = CStr(Country.InternationalCallingPrefix) & PhoneNumberWithoutZerosAndDash
                ElseIf PhoneNumberWithoutZerosAndDash.Length < 7 Then
                    PhoneNumberWithoutZerosAndDash = CStr(Country.InternationalCallingPrefix) & PhoneNumberWithoutZerosAndDash
                End If
            End If

            If PhoneNumberWithoutZerosAndDash.Length < 7 Then
                Result.ErrorDescription = "Phone number is too short."
                Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = False}
            End If

            ' The rerun passes Result, whose PhoneNumber now lacks the stripped prefix, so the
            ' nested call starts from the shortened number.
            If PhoneNumberWithoutZerosAndDash.Length > 16 Then

                Dim Prefix As String = Nothing

                If Country IsNot Nothing AndAlso PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) = 0 Then
                    Prefix = Country.InternationalCallingPrefix.ToString()
                    PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                    Result.PhoneNumber = PhoneNumberWithoutZerosAndDash
                    RetryCount += 1
                    If RetryCount <= 3 Then
                        Return Await ResolvePhoneAsync(Result, RetryCount)
                    End If
                End If

                Result.ErrorDescription = "Phone number is too long."
                Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = False}
            End If


            Dim int64List = New List(Of Int64)
            For i As Integer = 2 To PhoneNumberWithoutZerosAndDash.Length - 2
                int64List.Add(PhoneNumberWithoutZerosAndDash.Remove(i))
            Next

            PhoneNumberingPlan = Await (From o In _dal.SysPhoneNumberingPlans
                                        Where int64List.Contains(o.CNS) And
                                  Not {"SAC", "COU"}.Contains(o.Type)) _
                                .OrderByDescending(Function(o) o.CNS) _
                                .FirstOrDefaultAsync()

            ' Second attempt with the prefix in front once more, recorded in addedRegionalCode, as
            ' in the synchronous version.
            If Not addedInternationalCode AndAlso Country IsNot Nothing AndAlso
                PhoneNumberingPlan Is Nothing Then

                addedRegionalCode = True
                PhoneNumberWithoutZerosAndDash = CStr(Country.InternationalCallingPrefix) & PhoneNumberWithoutZerosAndDash
                int64List = New List(Of Int64)
                For i As Integer = 2 To PhoneNumberWithoutZerosAndDash.Length - 2
                    int64List.Add(PhoneNumberWithoutZerosAndDash.Remove(i))
                Next

                PhoneNumberingPlan = Await (From o In _dal.SysPhoneNumberingPlans
                                            Where int64List.Contains(o.CNS) And
                                      Not {"SAC", "COU"}.Contains(o.Type)) _
                                    .OrderByDescending(Function(o) o.CNS) _
                                    .FirstOrDefaultAsync()
            End If

            If PhoneNumberingPlan Is Nothing Then

                Dim Prefix As String = Nothing

                ' The retry limit check jumps to the label before any rerun, so the strip that
                ' raises RetryCount to 4 is the one that logs the warning.
                If addedRegionalCode AndAlso Country IsNot Nothing AndAlso
                    PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String) & CType(Country.InternationalCallingPrefix, String)) = 0 Then

                    Prefix = Country.InternationalCallingPrefix.ToString() & Country.InternationalCallingPrefix.ToString()
                    PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                    Result.PhoneNumber = PhoneNumberWithoutZerosAndDash
                    RetryCount += 1
                    If RetryCount > 3 Then GoTo RetryExcceeded
                    Return Await ResolvePhoneAsync(Result, RetryCount)

                ElseIf Not addedInternationalCode AndAlso Country IsNot Nothing AndAlso
                    PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) = 0 Then

                    Prefix = Country.InternationalCallingPrefix.ToString()
                    PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                    Result.PhoneNumber = PhoneNumberWithoutZerosAndDash
                    RetryCount += 1
                    If RetryCount <= 3 Then
                        Return Await ResolvePhoneAsync(Result, RetryCount)
                    End If
                End If

RetryExcceeded:
                If RetryCount > 3 Then
                    CoreLogger.Get(Me.GetType).Warn("Wrong Phone Number:" & Result.PhoneNumber)
                End If

                Result.ErrorDescription = "Could not find a matching phone numbering plan."
                Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = False}
            End If
        End If

        ' The plan's InternationalCode length and AreaCodeLength are cut off exactly as in the
        ' synchronous version before the subscriber length limits are checked.
        Dim NationalSignificantNumber = PhoneNumberWithoutZerosAndDash.Substring(PhoneNumberingPlan.InternationalCode.ToString.Length) _
            .Substring(PhoneNumberingPlan.AreaCodeLength)
        If NationalSignificantNumber.Length < PhoneNumberingPlan.MinSubNoLength Then
            Result.ErrorDescription = "Number has missing digits."
            Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = False}
        End If

        ' Too many subscriber digits lead to one more prefix strip and rerun while RetryCount
        ' stays within 3; otherwise the call fails with the extra-digits error.
        If NationalSignificantNumber.Length > PhoneNumberingPlan.MaxSubNoLength Then

            Dim Prefix As String = Nothing

            If Country IsNot Nothing AndAlso
                PhoneNumberWithoutZerosAndDash.IndexOf(CType(Country.InternationalCallingPrefix, String)) = 0 Then

                Prefix = Country.InternationalCallingPrefix.ToString()
                PhoneNumberWithoutZerosAndDash = PhoneNumberWithoutZerosAndDash.Remove(0, Prefix.Length)
                Result.PhoneNumber = PhoneNumberWithoutZerosAndDash
                RetryCount += 1

                If RetryCount <= 3 Then
                    Return Await ResolvePhoneAsync(Result, RetryCount)
                End If

            End If

            Result.ErrorDescription = "Number has extra digits."
            Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = False}
        End If

        Result.ParsedLocation = PhoneNumberingPlan.Location
        Result.ParsedNumberShort = NationalSignificantNumber
        Result.ErrorDescription = String.Empty
        Result.CountryCode = PhoneNumberingPlan.CountryCode
        Result.ParsedAreaCode = PhoneNumberingPlan.NationalSignificantNumber
        Result.ParsedPhoneNumber = PhoneNumberWithoutZerosAndDash
        Result.ParsedPhoneType = PhoneNumberingPlan.Type
        Result.ParsedRegistrar = PhoneNumberingPlan.Registrar
        Result.ParsedCountryNumber = PhoneNumberingPlan.InternationalCode

        ' The success response carries Result with the parsed fields and Result = True. Every
        ' failure above returns the same object with ErrorDescription set and Result = False.
        Return New CallResponse(Of PhoneNumberResolveData) With {.ResultObject = Result, .Result = True}

    End Function

End Class
