' Builds a CountryRecord for each country in the local data layer, with two flags,
' ShortCodeEnabled and ShortCodeEnforced, read from per-country values in the setting service.
' Failures are caught at three levels: each setting lookup, each country, and the whole run. A
' failed setting leaves only its flag False, and a country that throws is skipped without stopping
' the rest. The constructor creates the result list and the response, and Process fills the list
' and sets the response. Each successful run logs a summary of how many countries were read and
' how many records were produced.
#Region " Imports "

Imports System.ServiceModel.Channels

Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core
Imports Elsazo.Core.Enumerations
Imports Elsazo.DbModels.SysData
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.PackCentral.Contracts

#End Region

Friend Class PGetCountriesShortCodeStatus : Inherits Common.BaseProcess

#Region "Class Data"

    Private _ClientInfo As BusinessEntities.ClientInfo = Nothing
    Private _Countries As List(Of DataEntities.CountryRecord) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#End Region

#Region "Public Data"

    Friend ReadOnly Property Countries As List(Of DataEntities.CountryRecord)
        Get
            Return _Countries
        End Get
    End Property

    Friend ReadOnly Property CallResponse As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property

#End Region

#Region " Private Methods "

    Private Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Friend Methods"

    Friend Sub New(ByVal ClientInfo As BusinessEntities.ClientInfo)

        MyBase.New()


        _ClientInfo = ClientInfo
        _Countries = New List(Of DataEntities.CountryRecord)
        _CallResponse = New Common.Contracts.CallResponse()

    End Sub

#End Region

#Region " BaseProcess Methods "

    Protected Overrides Sub Process()
        Try
            ' Declared outside the Using block so that the summary log after it can report the
            ' count.
            Dim countryCount As Integer = 0

            Using dao As New DAL()

                Dim countriesList As List(Of SysCountry) = dao.GetCountries()
                ' The count is zero when the data layer returns Nothing.
                countryCount = If(countriesList IsNot Nothing, countriesList.Count, 0)

                ' One setting-service client is shared by every lookup in the loop instead of
                ' being opened once per country.
                Using client As New Elsazo.Core.CoreClient(Of ISettingService)(GetType(ISettingService).FullName, Nothing, Nothing)
                    ' Process each country as a separate operation
                    For Each country In countriesList
                        Try
                            Dim record As New DataEntities.CountryRecord()
                            record.ID = country.Code
                            ' Both flags start as False, and a flag stays False when its setting
                            ' is absent, cannot be parsed or its lookup throws.
                            record.ShortCodeEnabled = False
                            record.ShortCodeEnforced = False

                            ' Get ShortCodeEnabled setting 442, API level 2
                            Dim cty As String = country.Code.Trim().ToUpper()
                            Dim shortCodeEnabledValue = Nothing
                            Try
                                ' The country code is passed trimmed and in upper case, while
                                ' record.ID above keeps the code as stored.
                                shortCodeEnabledValue = client.Instance.GetSetting(2, cty, 442, True)

                                If shortCodeEnabledValue IsNot Nothing Then
                                    Dim settingValue As String = shortCodeEnabledValue.ToString().Trim()
                                    Dim intValue As Integer = 0
                                    ' A numeric value counts as enabled only when it equals 1, so
                                    ' "1" gives True and "0" or "2" give False. A non-numeric
                                    ' value counts only when it is "true" in any letter case, and
                                    ' any other value leaves the flag False.
                                    If Integer.TryParse(settingValue, intValue) Then
                                        record.ShortCodeEnabled = (intValue = 1)
                                    ElseIf String.Equals(settingValue, "true", StringComparison.OrdinalIgnoreCase) Then
                                        record.ShortCodeEnabled = True
                                    End If
                                End If

                            Catch ex As Exception
                                ' The error is logged and execution continues, so the enforced
                                ' lookup still runs for this country.
                                Helpers.LogExceptions("GetCountriesShortCodeStatus - ShortCodeEnabled", String.Format("Error getting ShortCodeEnabled for country {0}: {1}", country.Code, ex.Message), 6)
                            End Try

                            ' Get ShortCodeEnforced setting 443, API level 2
                            Dim shortCodeEnforcedValue = Nothing
                            Try
                                shortCodeEnforcedValue = client.Instance.GetSetting(2, cty, 443, True)

                                If shortCodeEnforcedValue IsNot Nothing Then
                                    Dim settingValue As String = shortCodeEnforcedValue.ToString().Trim()
                                    Dim intValue As Integer = 0
                                    ' Same rule as for the enabled flag: the value must be the
                                    ' number 1 or the text "true" in any letter case.
                                    If Integer.TryParse(settingValue, intValue) Then
                                        record.ShortCodeEnforced = (intValue = 1)
                                    ElseIf String.Equals(settingValue, "true", StringComparison.OrdinalIgnoreCase) Then
                                        record.ShortCodeEnforced = True
                                    End If
                                End If
                            Catch ex As Exception
                                Helpers.LogExceptions("GetCountriesShortCodeStatus - ShortCodeEnforced", String.Format("Error getting ShortCodeEnforced for country {0}: {1}", country.Code, ex.Message), 6)
                            End Try

                            ' Add to results regardless of whether settings were found
                            _Countries.Add(record)

                        Catch ex As Exception
                            ' Log error but continue processing other countries
                            Helpers.LogExceptions("GetCountriesShortCodeStatus", String.Format("Error processing country {0}: {1}", country.Code, ex.Message), 6)
                        End Try
                    Next
                End Using


            End Using
            ' Written through the exception logger as a summary line. For example, if one of 200
            ' countries has a Nothing code, its Trim throws and that country is skipped, so the
            ' log reports 200 countries and 199 records.
            Helpers.LogExceptions("GetCountriesShortCodeStatus", String.Format("Processed {0} countries. Returning {1} country records with ShortCode settings.", countryCount, _Countries.Count), 6)

            _CallResponse.Result = True
            _CallResponse.Description = String.Empty

        Catch ex As Exception

            ' Only failures outside the per-country handling reach here, such as the data layer or
            ' the client creation throwing. Records added before the failure stay in the list.
            Helpers.LogExceptions("GetCountriesShortCodeStatus", String.Format("Error: {0}, StackTrace: {1}", ex.Message, ex.StackTrace), 6)

            _CallResponse.Result = False
            _CallResponse.Description = ex.Message

        End Try
    End Sub

    Protected Overrides Sub Validate()

    End Sub

#End Region

End Class
