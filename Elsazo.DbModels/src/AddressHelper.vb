' Validates and normalizes postal codes against a country's masks, and resolves cities from name
' variations, phonetic tokens, a cache and postal code tables, all through the data model passed
' to the constructor. CheckPostCode collects the country's masks and rewrites the caller's zip
' through CleanPostCode: punctuation is stripped, then the code is matched or reshaped to a mask.
' It then checks the allowed characters and finally requires an exact match to one mask.
' CheckPostCodeExistance splits the zip with GetPrefixPostCode and looks for a SysPostCodes row
' whose prefix and number range cover it. Most city lookups return a city only when a single
' candidate remains, and Nothing otherwise; each database lookup has an Async twin with the same
' filters and rules.
Imports System.Data.Entity
Imports System.Runtime.CompilerServices
Imports Elsazo.Core
Imports Elsazo.DbModels.SysData

Partial Public Class AddressHelper
    ''' <summary>
    ''' Set once by the constructor and used by every query in the class.
    ''' </summary>
    Dim _dal As SysDataModel

    Sub New(SysDataDal As SysDataModel)
        _dal = SysDataDal
    End Sub

    ''' <summary>
    ''' Checks the character set only, not the layout; PCMask is the country's post code option, and
    ''' "N" means the code must be purely numeric.
    ''' </summary>
    Private Function CheckPostCodeCharacters(Zip As String, PCMask As String) As Boolean
        Dim i As Integer
        If Not String.IsNullOrEmpty(Zip) Then
            Zip = Zip.Trim.ToUpper
            For Each ch As Char In Zip
                i = Asc(ch)
                ' 48–57, 65–90, 32 and 45 are the ASCII codes of digits, uppercase letters, space
                ' and hyphen. Since the zip was uppercased first, lowercase letters pass, but
                ' accented or other non-ASCII characters are rejected.
                If Not ((i >= 48 And i <= 57) Or (i >= 65 And i <= 90) Or i = 32 Or i = 45) Then
                    Return False
                End If
            Next
            ' With option "N", "12345-6789" becomes "123456789" and passes, while "AB 12" fails.
            If PCMask.ToUpper = "N" And Not IsNumeric(Replace(Replace(Zip, "-", ""), " ", "")) Then
                Return False
            End If
        Else
            ' An empty zip is accepted unless the option demands digits.
            If PCMask.ToUpper = "N" Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Compares position by position, so the lengths must be equal; for example "K1A 0B1" fits "ANA
    ''' NAN", but "K1A0B1" does not.
    ''' </summary>
    Private Function CheckPostCodeMask(Zip As String, Mask As String) As Boolean
        Dim i As Integer
        Zip = Zip.Trim.ToUpper
        Mask = Mask.Trim.ToUpper
        If Mask.Length = Zip.Length Then
            For i = 0 To Zip.Length - 1
                Dim val As Char = Zip.Chars(i)
                ' Mask characters other than space, hyphen, A and N accept any zip character at
                ' that position.
                Select Case Mask.Chars(i)
                    Case " "c
                        If Not val = " " Then
                            Return False
                        End If

                    Case "-"c
                        If Not val = "-" Then
                            Return False
                        End If

                    Case "A"c
                        If Not Char.IsUpper(val) Then
                            Return False
                        End If

                    Case "N"c
                        If Not Char.IsDigit(val) Then
                            Return False
                        End If
                End Select
            Next
            Return True
        Else
            Return False
        End If
    End Function



    ''' <summary>
    ''' Zip is ByRef: the normalized form from CleanPostCode is written back to the caller even when
    ''' validation then fails. Both failure paths return code 2 with the zip in the message.
    ''' </summary>
    Private Function CheckPostCode(CountryRecord As SysCountry, ByRef Zip As String) As CallResponse
        ' Without a post code option the country is not validated and the zip is left untouched.
        If String.IsNullOrWhiteSpace(CountryRecord.PostCodeOption) Then
            Return New CallResponse(True)
        End If
        Dim Masks As List(Of String) = ExtractCountryPostCodeMasks(CountryRecord)
        ' Cleaning must come before both checks so that they judge the reshaped code, such as "K1A
        ' 0B1" rebuilt from "k1a-0b1".
        CleanPostCode(CountryRecord, Zip, Masks)
        Dim maskOk As Boolean = CheckPostCodeCharacters(Zip, CountryRecord.PostCodeOption)
        If Not maskOk Then
            Return New CallResponse(False, 2, String.Format("Invalid zip code ({0})", Zip))
        End If

        Dim PostCodeOk As Boolean = False
        ' If the country has no masks, PostCodeOk stays False and every zip is rejected.
        For Each m As String In Masks
            If String.IsNullOrEmpty(m) Then
                Exit For
            End If
            If CheckPostCodeMask(Zip, m) Then
                PostCodeOk = True
                Exit For
            End If
        Next
        If PostCodeOk Then
            Return New CallResponse(True)
        Else
            Return New CallResponse(False, 2, String.Format("Invalid zip code ({0})", Zip))
        End If
    End Function


    ''' <summary>
    ''' Splits a post code into a leading text part and a number, with PrefixNumber -1 meaning no
    ''' number was found. For example, "AB12" gives PrefixString "AB" and PrefixNumber 12.
    ''' </summary>
    Private Function GetPrefixPostCode(PostCode As String, Optional PrefixLength As Integer = 0) As AddressPrefixPostCodeSections
        Dim r As New AddressPrefixPostCodeSections With {.PrefixNumber = -1}
        Dim p As Long, sAux As String, i, ii As Integer
        p = Len(PostCode)
        sAux = ""
        If p > 0 Then
            ' Only the text up to and including the first space or hyphen is kept in sAux; with no
            ' separator, sAux is the whole code.
            For i = 1 To p
                Select Case Mid(PostCode, i, 1)
                    Case " "
                        sAux = Mid(PostCode, 1, i)
                        Exit For
                    Case "-"
                        sAux = Mid(PostCode, 1, i)
                        Exit For
                    Case Else
                        sAux = PostCode
                End Select
            Next
            If PrefixLength <> 0 Then
                ' With a fixed prefix length that is not shorter than the code, both fields keep
                ' their defaults.
                If PrefixLength < p Then
                    r.PrefixString = Mid(sAux, 1, PrefixLength)
                    If IsNumeric(Mid(sAux, PrefixLength + 1)) = True Then
                        r.PrefixNumber = Mid(sAux, PrefixLength + 1)
                    End If
                End If
            Else
                ' Without a fixed length, PrefixString grows over the leading non-digit characters
                ' and stops at the first digit, leaving i on it.
                For i = 1 To Len(sAux)
                    If IsNumeric(Mid(sAux, i, 1)) = True Then
                        Exit For
                    Else
                        r.PrefixString = Mid(sAux, 1, i)
                    End If
                Next
                ' Extends a numeric run from position i for as long as IsNumeric accepts it. If
                ' sAux has no digit, i is past the end, Mid returns an empty string, and the
                ' number stays -1.
                For ii = 1 To Len(sAux) - i + 1
                    If IsNumeric(Mid(sAux, i, ii)) = False Then
                        Exit For
                    Else
                        r.PrefixNumber = Mid(sAux, i, ii)
                    End If
                Next
            End If
        End If
        Return r
    End Function

    ''' <summary>
    ''' Looks up Dynamic name variations equal to NameVariation within the country. If StrComp finds
    ''' that any row's name differs from the first, Nothing is returned; otherwise the first row's
    ''' city is returned, even when several rows exist.
    ''' </summary>
    Public Function GetCityFromCityNameVariation(CountryCode As String, NameVariation As String) As SysCity
        Dim nvs = (From o In _dal.SysCityNameVariations.Include("City")
                   Where o.Name = NameVariation And o.Type = CityNameVariationType.Dynamic And
                       o.City.CountryCode = CountryCode).ToList
        If nvs.Count >= 1 Then
            Dim name As String = Nothing
            For Each nv As SysCityNameVariation In nvs
                If name IsNot Nothing Then
                    If StrComp(name, nv.Name) <> 0 Then
                        Return Nothing
                    End If
                Else
                    name = nv.Name
                End If
            Next
            Return nvs.First.City
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the country's Default city only when exactly one such variation exists; zero or
    ''' several give Nothing.
    ''' </summary>
    Public Function GetDefaultCityFromCityNameVariation(CountryCode As String) As SysCity
        Dim nvs = (From o In _dal.SysCityNameVariations.Include("City")
                   Where o.Type = CityNameVariationType.Default And
                       o.City.CountryCode = CountryCode).ToList
        If nvs.Count = 1 Then
            Return nvs.Single.City
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Name variations of type PhoneticMatch store Metaphone tokens, so the input name is tokenized
    ''' and compared with them. Exactly one hit is required, and any exception yields Nothing.
    ''' </summary>
    Public Function GetCityFromPhoneticMatch(CountryCode As String, CityName As String) As SysCity
        Try
            Dim metaphone As New Core.PhoneticMatch.Metaphone
            Dim cn = metaphone.CreateToken(CityName)
            Dim citiesByPhoneticMatch = (From o In _dal.SysCityNameVariations.Include("City")
                                         Where o.Name = cn And o.Type = CityNameVariationType.PhoneticMatch And
                                             o.City.CountryCode = CountryCode).ToList
            If citiesByPhoneticMatch.Count = 0 Or citiesByPhoneticMatch.Count > 1 Then
                Return Nothing
            Else
                Return citiesByPhoneticMatch.Single.City
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rows are filtered by SysAddressResolveData.CountryCode; the CountryCode parameter only
    ''' selects the prefix length rule. Each later Where narrows the same query before it runs.
    ''' </summary>
    Private Function CheckPostCodeExistance(CountryCode As String, PostCodeOption As String,
                                            SysAddressResolveData As AddressResolveData) As Boolean
        Dim _q = (From _pc In _dal.SysPostCodes
                  Where _pc.CountryCode = SysAddressResolveData.CountryCode _
                    Select New With {.CountryCode = _pc.CountryCode, .CityName = _pc.City.Name, .StateName = _pc.City.State.Name,
                                     .PostCodePrefix = _pc.PostCodePrefix, .PostCodeFrom = _pc.PostCodeFrom, .PostCodeTo = _pc.PostCodeTo})
        If Not String.IsNullOrWhiteSpace(PostCodeOption) Then
            ' For "CA" the prefix length is the zip length minus one; every other country passes
            ' 0, which triggers the automatic letters-then-digits split.
            Dim zipcodeprefix = GetPrefixPostCode(SysAddressResolveData.ZipCode, IIf(CountryCode.Equals("CA", StringComparison.InvariantCultureIgnoreCase), Len(SysAddressResolveData.ZipCode) - 1, 0))
            If Not String.IsNullOrEmpty(zipcodeprefix.PrefixString) Then
                _q = _q.Where(Function(o) o.PostCodePrefix = zipcodeprefix.PrefixString)
            End If
            If zipcodeprefix.PrefixNumber <> -1 Then
                ' PostCodeFrom and PostCodeTo are converted with CDbl inside the query, and a row
                ' matches when its range includes the extracted number.
                _q = _q.Where(Function(o) CDbl(o.PostCodeFrom) <= zipcodeprefix.PrefixNumber And CDbl(o.PostCodeTo) >= zipcodeprefix.PrefixNumber)
            End If
        End If
        If Not String.IsNullOrEmpty(SysAddressResolveData.CityName) Then
            _q = _q.Where(Function(o) o.CityName = SysAddressResolveData.CityName)
        End If
        ' Take(200) bounds the rows fetched; only whether any row exists matters.
        If (_q.Take(200).ToList.Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replaces Zip only when a mask fits the stripped code; CountryRecord plays no part here.
    ''' </summary>
    Private Sub CleanPostCode(CountryRecord As SysCountry, ByRef Zip As String, PCMasks As List(Of String))
        Dim cleanedPostCode As String = String.Empty
        If Not (String.IsNullOrEmpty(Zip) OrElse PCMasks Is Nothing OrElse PCMasks.Count = 0) Then
            cleanedPostCode = CleanPostCode(Zip)
            Dim sl = cleanedPostCode.Length
            ' If the stripped code is longer than the longest mask, Zip keeps its original,
            ' unstripped value.
            If sl <= PCMasks.Max(Function(Mask) Mask.Length) Then
                Dim match = MatchPostCodeToMask(cleanedPostCode, PCMasks)
                If match Is Nothing Then
                    match = GuessProperPostCode(cleanedPostCode, PCMasks)
                End If
                If match IsNot Nothing Then
                    ' The written value keeps the input's letter case, because the match returns
                    ' the code as passed, not uppercased.
                    Zip = match.PostCode
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Masks are kept in field order 1 to 7, with blank ones skipped, and are trimmed and
    ''' uppercased so that later comparisons need no case handling.
    ''' </summary>
    Private Function ExtractCountryPostCodeMasks(CountryRecord As SysCountry) As List(Of String)
        Dim PCMasks As List(Of String) = New List(Of String)
        If Not String.IsNullOrWhiteSpace(CountryRecord.PostCodeMask1) Then
            PCMasks.Add(CountryRecord.PostCodeMask1.Trim.ToUpper)
        End If
        If Not String.IsNullOrWhiteSpace(CountryRecord.PostCodeMask2) Then
            PCMasks.Add(CountryRecord.PostCodeMask2.Trim.ToUpper)
        End If
        If Not String.IsNullOrWhiteSpace(CountryRecord.PostCodeMask3) Then
            PCMasks.Add(CountryRecord.PostCodeMask3.Trim.ToUpper)
        End If
        If Not String.IsNullOrWhiteSpace(CountryRecord.PostCodeMask4) Then
            PCMasks.Add(CountryRecord.PostCodeMask4.Trim.ToUpper)
        End If
        If Not String.IsNullOrWhiteSpace(CountryRecord.PostCodeMask5) Then
            PCMasks.Add(CountryRecord.PostCodeMask5.Trim.ToUpper)
        End If
        If Not String.IsNullOrWhiteSpace(CountryRecord.PostCodeMask6) Then
            PCMasks.Add(CountryRecord.PostCodeMask6.Trim.ToUpper)
        End If
        If Not String.IsNullOrWhiteSpace(CountryRecord.PostCodeMask7) Then
            PCMasks.Add(CountryRecord.PostCodeMask7.Trim.ToUpper)
        End If
        Return PCMasks
    End Function

    Private Function CleanPostCode(PostCode As String) As String
        If String.IsNullOrEmpty(PostCode) Then
            Return String.Empty
        End If
        ' The class also removes hyphens, slashes and brackets, while spaces, letters and digits
        ' remain; so "12345-6789" becomes "123456789", and GuessProperPostCode can then restore
        ' the hyphen from a mask.
        Dim regex As New System.Text.RegularExpressions.Regex("[\\\-~!@#$\&\<%^>*()_+{}:|""""""""?`;',./[\]]+")
        Return regex.Replace(PostCode, String.Empty)
    End Function


    ''' <summary>
    ''' Reduces the code to a shape: letters become A, digits N, whitespace a space, a hyphen stays a
    ''' hyphen, and any other character is dropped, so "12345" gives "NNNNN". The returned PostCode is the input as given,
    ''' not uppercased.
    ''' </summary>
    Private Function MatchPostCodeToMask(PostCode As String, Masks As List(Of String)) As PostCodeMaskMatch
        Dim r As PostCodeMaskMatch = Nothing
        Dim arrChars() As Char = PostCode.ToUpper.ToCharArray
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In arrChars
            If Char.IsLetter(c) Then
                sb.Append("A")
            ElseIf Char.IsDigit(c) Then
                sb.Append("N")
            ElseIf Char.IsWhiteSpace(c) Then
                sb.Append(" ")
            ElseIf c = "-"c Then
                sb.Append("-")
            End If
        Next
        ' The masks are already uppercased, so the built shape is compared directly. Find returns
        ' Nothing when no mask equals it, and then r stays Nothing.
        Dim Result As String = Masks.Find(Function(Record) Record = sb.ToString)
        If Not String.IsNullOrEmpty(Result) Then
            r = New PostCodeMaskMatch With {.Mask = Result, .PostCode = PostCode}
        End If
        Return r
    End Function

    ''' <summary>
    ''' Rebuilds the code along each mask in turn. A and N consume one input character of the right
    ''' kind; a space or any other mask character is inserted without consuming input. For example,
    ''' "123456789" with mask "NNNNN-NNNN" becomes "12345-6789".
    ''' </summary>
    Private Function GuessProperPostCode(PostCode As String, Masks As List(Of String)) As PostCodeMaskMatch
        Dim arrChars() As Char = PostCode.ToCharArray
        Dim r As PostCodeMaskMatch = Nothing
        For Each m As String In Masks
            Dim arrMask As Char() = m.Trim.ToUpper.ToCharArray
            Dim sb As New System.Text.StringBuilder
            Dim i As Integer = 0
            Dim ii As Integer = 0
            While i < arrChars.Length
                ' Input remains but the mask is used up, so this mask is abandoned and the next
                ' one is tried.
                If ii >= arrMask.Length Then
                    Continue For
                End If
                Select Case arrMask(ii)
                    Case "A"c
                        If Not Char.IsLetter(arrChars(i)) Then
                            ' On a mismatch the partial text built so far is still passed to the
                            ' check below, and it passes only if its shape equals some mask.
                            Exit While
                        End If
                        sb.Append(arrChars(i))
                        i += 1
                        ii += 1
                    Case "N"c
                        If Not Char.IsDigit(arrChars(i)) Then
                            Exit While
                        End If
                        sb.Append(arrChars(i))
                        i += 1
                        ii += 1
                    Case " "c
                        sb.Append(" ")
                        ii += 1
                    Case Else
                        sb.Append(arrMask(ii))
                        ii += 1
                End Select
            End While
            ' The rebuilt text is checked against all masks, not just m, and the first success
            ' ends the search.
            r = MatchPostCodeToMask(sb.ToString, Masks)
            If r IsNot Nothing Then
                Exit For
            End If
        Next
        Return r
    End Function


    ''' <summary>
    ''' The key joins the lowercased country and city name with no separator. Any failure while
    ''' reaching the cache or reading the entry's value yields Nothing.
    ''' </summary>
    Private Function GetCityFromCache(CountryCode As String, CityName As String) As String
        Try
            Dim key = CountryCode.ToLower + CityName.ToLower
            Dim cacheClient = Core.CacheClientHelper.GetCacheClient2("Cities-Dictionary", Nothing)
            Dim c = cacheClient.Get(key)
            Dim ret = c.Value.ToString
            If ret IsNot Nothing Then
                Return ret
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Treats each word of the address as a possible city name and asks the cache about it. A
    ''' result comes back only if all hits name the same single city.
    ''' </summary>
    Private Function GuessCityFromAddress(CountryCode As String, Address As String) As String
        Try
            Dim cities As New List(Of String)
            If Not String.IsNullOrWhiteSpace(Address) Then
                Dim aAddress() = Strings.StrConv(System.Text.RegularExpressions.Regex.Replace(Trim(System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(Address, "\d", ""), "[^\w\.@-]", " ")), "  ", " "), VbStrConv.Lowercase).Split(New Char() {" "c}) ' removing multiple spaces and leaving only alphanum
                For Each w In aAddress
                    Dim cityFromCache = GetCityFromCache(CountryCode, w)
                    If cityFromCache IsNot Nothing AndAlso Not cities.Contains(cityFromCache) Then
                        cities.Add(cityFromCache)
                    End If
                Next
                ' No hits, or hits naming different cities, both give Nothing.
                If cities.Count = 1 Then
                    Return cities.SingleOrDefault
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same rule as the synchronous version: Nothing unless all rows carry the same name, in which
    ''' case the first row's city is returned.
    ''' </summary>
    Public Async Function GetCityFromCityNameVariationAsync(CountryCode As String, NameVariation As String) As Task(Of SysCity)
        Dim nvs = Await (From o In _dal.SysCityNameVariations.Include("City")
                         Where o.Name = NameVariation And o.Type = CityNameVariationType.Dynamic And
                             o.City.CountryCode = CountryCode).ToListAsync
        If nvs.Count >= 1 Then
            Dim name As String = Nothing
            For Each nv As SysCityNameVariation In nvs
                ' name holds the first row's name, and every later row is compared with it.
                If name IsNot Nothing AndAlso StrComp(name, nv.Name) <> 0 Then
                    Return Nothing
                End If
                name = nv.Name
            Next
            Return nvs.First.City
        End If
        Return Nothing
    End Function

    Public Async Function GetDefaultCityFromCityNameVariationAsync(CountryCode As String) As Task(Of SysCity)
        Dim nvs = Await (From o In _dal.SysCityNameVariations.Include("City")
                         Where o.Type = CityNameVariationType.Default And
                             o.City.CountryCode = CountryCode).ToListAsync
        If nvs.Count = 1 Then
            Return nvs.Single.City
        Else
            Return Nothing
        End If
    End Function

    Public Async Function GetCityFromPhoneticMatchAsync(CountryCode As String, CityName As String) As Task(Of SysCity)
        Try
            Dim metaphone As New Core.PhoneticMatch.Metaphone
            Dim cn = metaphone.CreateToken(CityName)
            Dim citiesByPhoneticMatch = Await (From o In _dal.SysCityNameVariations.Include("City")
                                               Where o.Name = cn And o.Type = CityNameVariationType.PhoneticMatch And
                                                   o.City.CountryCode = CountryCode).ToListAsync
            If citiesByPhoneticMatch.Count = 0 Or citiesByPhoneticMatch.Count > 1 Then
                Return Nothing
            Else
                Return citiesByPhoneticMatch.Single.City
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Mirrors CheckPostCodeExistance, including the country filter taken from
    ''' SysAddressResolveData and the CA prefix length, but runs the query asynchronously.
    ''' </summary>
    Private Async Function CheckPostCodeExistanceAsync(CountryCode As String, PostCodeOption As String,
                                                       SysAddressResolveData As AddressResolveData) As Task(Of Boolean)
        Dim _q = (From _pc In _dal.SysPostCodes
                  Where _pc.CountryCode = SysAddressResolveData.CountryCode _
                    Select New With {.CountryCode = _pc.CountryCode, .CityName = _pc.City.Name, .StateName = _pc.City.State.Name,
                                     .PostCodePrefix = _pc.PostCodePrefix, .PostCodeFrom = _pc.PostCodeFrom, .PostCodeTo = _pc.PostCodeTo})
        If Not String.IsNullOrWhiteSpace(PostCodeOption) Then
            Dim zipcodeprefix = GetPrefixPostCode(SysAddressResolveData.ZipCode, IIf(CountryCode.Equals("CA", StringComparison.InvariantCultureIgnoreCase), Len(SysAddressResolveData.ZipCode) - 1, 0))
            If Not String.IsNullOrEmpty(zipcodeprefix.PrefixString) Then
                _q = _q.Where(Function(o) o.PostCodePrefix = zipcodeprefix.PrefixString)
            End If
            If zipcodeprefix.PrefixNumber <> -1 Then
                _q = _q.Where(Function(o) CDbl(o.PostCodeFrom) <= zipcodeprefix.PrefixNumber And CDbl(o.PostCodeTo) >= zipcodeprefix.PrefixNumber)
            End If
        End If
        If Not String.IsNullOrEmpty(SysAddressResolveData.CityName) Then
            _q = _q.Where(Function(o) o.CityName = SysAddressResolveData.CityName)
        End If
        ' Up to 200 rows are loaded, and only their presence decides the result.
        Dim zipresults = Await _q.Take(200).ToListAsync
        If zipresults.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
