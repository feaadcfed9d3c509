' Resolves a postal code to a city and state name for a country, run as a BaseProcess through its
' Process and Validate overrides. Process first resolves CountryCode with PResolveCountry. On
' failure it records an InvalidCountryCode error in FunctionResponse and stops. Otherwise it opens
' the country's region database file and queries the postcode ranges that contain the code's
' numeric part, which GetPrefixPostCode extracts. The rows fill PostCodes, and a chosen row sets
' CityName and StateName. No match, or a country whose PcMask is NONE, leaves both names empty.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo
Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib
Imports Elsazo.ClientApps.ClickToShip.Lib.Enums
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common
Imports Elsazo.ClientApps.Lib.Framework.FilterByOptions
Namespace Services

    Public Class PResolvePostCode
        Inherits BaseProcess
        Private _CountryCode As String = String.Empty

        Private _PostCode As String = String.Empty
        Private _CityName As String = String.Empty
        Private _StateName As String = String.Empty
        ''' <summary>
        ''' Stays Nothing when the country is invalid or has no postcode mask, so callers should
        ''' check it before use.
        ''' </summary>
        Private _PostCodes As List(Of PostCodeQuery) = Nothing


        Private _FunctionResponse As FunctionResponse = Nothing

        Public Property CountryCode As String
            Get
                Return _CountryCode
            End Get
            Set(value As String)
                _CountryCode = value
            End Set
        End Property

        Public Property PostCode As String
            Get
                Return _PostCode
            End Get
            Set(value As String)
                _PostCode = value
            End Set
        End Property

        Public ReadOnly Property CityName() As String
            Get
                Return _CityName
            End Get

        End Property

        Public ReadOnly Property StateName() As String
            Get
                Return _StateName
            End Get

        End Property

        Public Property PostCodes() As List(Of PostCodeQuery)
            Get
                Return _PostCodes
            End Get
            Set(ByVal value As List(Of PostCodeQuery))
                _PostCodes = value
            End Set
        End Property

        Public ReadOnly Property FunctionResponse() As FunctionResponse
            Get
                Return _FunctionResponse
            End Get
        End Property

        Public Sub New()
            ' Created once per instance; Process adds error codes to it instead of throwing.
            _FunctionResponse = New FunctionResponse
        End Sub

        Protected Overrides Sub Process()
            Dim CountryRecord As CountryRecord = Nothing
            Dim RegionFile As String = String.Empty
            Using oP As New PResolveCountry
                oP.Country = _CountryCode
                oP.Execute()

                If oP.ReturnValue = True Then
                    CountryRecord = oP.CountryRecord
                Else
                    ' Returning here leaves CityName and StateName at their previous values.
                    _FunctionResponse.AddErrorCode(New ErrorCode("InvalidCountryCode", _CountryCode))
                    Return
                End If

            End Using
            RegionFile = CountryRecord.RegionFile
            Dim CountryID As String = CountryRecord.ID
            ' A PcMask of NONE, in any letter case, means the country has no postal codes, so both
            ' names are cleared.
            If CountryRecord.PcMask.Equals("NONE", StringComparison.InvariantCultureIgnoreCase) = False Then
                ' Canada uses a fixed five-character prefix. For all other countries the prefix is
                ' the leading run of non-digit characters.
                Dim dr As AddressPrefixPostCodeSections = GetPrefixPostCode(_PostCode, IIf(CountryID.Equals("CA", StringComparison.InvariantCultureIgnoreCase), 5, 0))
                Using DB As New DBRegion(RegionFile, False)
                    If CountryID.Equals("CA", StringComparison.InvariantCultureIgnoreCase) = True Then
                        ' Values are inlined as quoted literals after SqlText doubles any single
                        ' quote. The range test uses PrefixNumber, which is -1 when no number was
                        ' found.
                        Dim qArgs As String = "select cities.countryCode AS CountryCode, cities.name AS CityName , states.name AS StateName , Postcodes.PostCodePrefix as PostCodePrefix, PostCodes.PostCodeFrom as PostCodeFrom from postcodes inner join cities on postcodes.cityid = cities.id left outer join STATES ON cities.stateid = states.id  where postcodes.countrycode = '" & SqlText(CountryID) & "' AND POSTCODES.PostCodeFrom <= '" & SqlText(dr.PrefixNumber) & "' AND POSTCODES.PostCodeTo >= '" & SqlText(dr.PrefixNumber) & "' and Postcodes.PostCodePrefix = '" & SqlText(dr.PrefixString) & "'"
                        Using Reader As System.Data.IDataReader = DB.DB.ExecuteReader(qArgs)
                            Me.PostCodes = PopulatePostCodesQuery(Reader)
                        End Using

                        ' When several rows match, the first one read is used.
                        If _PostCodes.Count >= 1 Then

                            _CityName = _PostCodes.First.CityName
                            _StateName = _PostCodes.First.StateName
                            Return
                        Else
                            _CityName = ""
                            _StateName = ""
                            Exit Sub
                        End If
                    Else
                        Dim qArgs As String = "select cities.countryCode AS CountryCode, cities.name AS CityName , states.name AS StateName , Postcodes.PostCodePrefix as PostCodePrefix, PostCodes.PostCodeFrom as PostCodeFrom from postcodes inner join cities on postcodes.cityid = cities.id left outer join STATES ON cities.stateid = states.id  where postcodes.countrycode = '" & SqlText(CountryID) & "' AND POSTCODES.PostCodeFrom <= '" & SqlText(dr.PrefixNumber) & "' AND POSTCODES.PostCodeTo >= '" & SqlText(dr.PrefixNumber) & "'"

                        Using Reader As System.Data.IDataReader = DB.DB.ExecuteReader(qArgs)
                            Me.PostCodes = PopulatePostCodesQuery(Reader)
                        End Using
                        If _PostCodes.Count <> 0 Then

                            If String.IsNullOrEmpty(dr.PrefixString) = False Then
                                ' Rows are kept only if their prefix equals the code's prefix,
                                ' compared in upper case. An empty prefix keeps every row.
                                _PostCodes = _PostCodes.Where(Function(o) o.PostCodePrefix.ToUpper() = dr.PrefixString.ToUpper()).ToList
                            End If
                            If _PostCodes.Count >= 1 Then
                                ' CityName has no setter, so _CityName is non-empty only when
                                ' Process already ran on this instance. In that case a row with
                                ' the same city is preferred over the first row.
                                If String.IsNullOrEmpty(_CityName) = False Then
                                    Dim FoundObj As PostCodeQuery = _PostCodes.Find(Function(Record) Record.CityName = _CityName)
                                    If FoundObj IsNot Nothing Then
                                        _CityName = FoundObj.CityName
                                        _StateName = FoundObj.StateName
                                        Exit Sub
                                    Else
                                        _CityName = _PostCodes.First.CityName
                                        _StateName = _PostCodes.First.StateName
                                        Exit Sub
                                    End If
                                Else
                                    _CityName = _PostCodes.First.CityName
                                    _StateName = _PostCodes.First.StateName
                                    Exit Sub
                                End If
                            Else
                                _CityName = ""
                                _StateName = ""
                                Exit Sub
                            End If
                        Else
                            _CityName = ""
                            _StateName = ""
                            Exit Sub
                        End If
                    End If
                End Using
            Else
                _CityName = ""
                _StateName = ""
                Exit Sub
            End If
        End Sub

        ''' <summary>
        ''' Performs no checks, so Process must cope with any input. For example, an empty PostCode
        ''' leaves PrefixNumber at -1.
        ''' </summary>
        Protected Overrides Sub Validate()

        End Sub


        ''' <summary>
        ''' Tests nulls by ordinal but reads values by name, so the SELECT must list CountryCode,
        ''' CityName, StateName, PostCodePrefix and PostCodeFrom in that order. It closes the reader
        ''' itself.
        ''' </summary>
        Public Function PopulatePostCodesQuery(Reader As System.Data.IDataReader) As List(Of PostCodeQuery)
            Dim CitiesQueryRecords As New List(Of PostCodeQuery)
            Dim CitiesQueryRecord As PostCodeQuery = Nothing
            Do While Reader.Read
                CitiesQueryRecord = New PostCodeQuery
                If Reader.IsDBNull(0) = False Then CitiesQueryRecord.CountryCode = Reader("CountryCode")
                If Reader.IsDBNull(1) = False Then CitiesQueryRecord.CityName = Reader("CityName")
                If Reader.IsDBNull(2) = False Then CitiesQueryRecord.StateName = Reader("StateName")
                If Reader.IsDBNull(3) = False Then CitiesQueryRecord.PostCodePrefix = Reader("PostCodePrefix")
                If Reader.IsDBNull(4) = False Then CitiesQueryRecord.PostCodeFrom = Reader("PostCodeFrom")
                ' Joins the trimmed prefix and range start with a space. For example, prefix "SW "
                ' with start 1 gives "SW 1".
                CitiesQueryRecord.PostCodeFinal = CitiesQueryRecord.PostCodePrefix.Trim + " " + CitiesQueryRecord.PostCodeFrom.ToString().Trim()
                CitiesQueryRecords.Add(CitiesQueryRecord)
            Loop
            Reader.Close()
            Return CitiesQueryRecords
        End Function

        ''' <summary>
        ''' Cuts the code at the first space or hyphen, keeping that character, or keeps the whole
        ''' code, and then splits the result. With a non-zero PrefixLength shorter than the code,
        ''' that many characters form PrefixString and the rest, if numeric, forms PrefixNumber. For
        ''' example, "K1A0B1" with length 5 gives "K1A0B" and 1. With zero, leading non-digits form
        ''' PrefixString and the longest numeric run after them forms PrefixNumber. For example,
        ''' "SW1A1AA" gives "SW" and 1, and "12345" gives number 12345. PrefixNumber stays -1 if no
        ''' number is found.
        ''' </summary>
        Private Function GetPrefixPostCode(PostCode As String, Optional PrefixLength As Integer = 0) As AddressPrefixPostCodeSections
            Dim Sections As New AddressPrefixPostCodeSections
            Sections.PrefixNumber = -1
            Dim N As Long = Len(PostCode)
            Dim p As String = ""
            If N > 0 Then
                For I As Integer = 1 To N
                    Select Case Mid(PostCode, I, 1)
                        Case " "
                            p = Mid(PostCode, 1, I)
                            Exit For
                        Case "-"
                            p = Mid(PostCode, 1, I)
                            Exit For
                        Case Else
                            p = PostCode
                    End Select
                Next
            End If
            If PrefixLength <> 0 Then
                If PrefixLength < N Then
                    Sections.PrefixString = Mid(p, 1, PrefixLength)
                    If Information.IsNumeric(Mid(p, PrefixLength + 1)) = True Then
                        Sections.PrefixNumber = Mid(p, PrefixLength + 1)
                    End If
                End If
            Else
                Dim I As Integer = 0
                For I = 1 To Len(p)
                    If Information.IsNumeric(Mid(p, I, 1)) Then
                        Exit For
                    Else
                        Sections.PrefixString = Mid(p, 1, I)
                    End If
                Next

                Dim N2 As Integer = Len(p) + 1 - I
                For J As Integer = 1 To N2
                    If Information.IsNumeric(Mid(p, I, J)) Then
                        Sections.PrefixNumber = Mid(p, I, J)
                    Else
                        Exit For
                    End If
                Next
            End If
            Return Sections
        End Function

        ''' <summary>
        ''' Returns an empty string for Nothing and doubles single quotes so the value fits inside a
        ''' quoted SQL literal. For example, St. John's becomes St. John''s.
        ''' </summary>
        Private Shared Function SqlText(Value As String) As String
            If Value Is Nothing Then Return String.Empty
            Return Value.Replace("'", "''")
        End Function


    End Class
End Namespace
