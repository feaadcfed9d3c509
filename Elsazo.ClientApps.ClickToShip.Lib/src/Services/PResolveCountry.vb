' Looks up a country record in the global database from either a two-letter code or a country
' name. Process does nothing when Country is empty. A value of exactly two characters is matched
' against the ID, and anything else is matched by names ending with it. On a match, the first
' record is kept, Country is replaced by its ID and ReturnValue becomes True. Callers set Country,
' execute, then read ReturnValue and CountryRecord.
#Region "  Option Statments  "

Option Strict On
Option Explicit On
Option Infer Off

#End Region


Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities

Imports Elsazo.ClientApps.ClicktoShip.DBs
Imports Elsazo.ClientApps.Lib.Framework
Imports Elsazo.ClientApps.Lib.Framework.Common

Namespace Services

    Public Class PResolveCountry : Inherits BaseProcess

        Private _Country As String = String.Empty
        Private _CountryRecord As CountryRecord = Nothing
        ''' <summary>
        ''' Stays False, with CountryRecord Nothing, when Country is empty or no record matches.
        ''' </summary>
        Private _ReturnValue As Boolean = False

#Region " Public Methods & Properties "

        Public Property Country As String
            Get
                Return _Country
            End Get
            Set(value As String)
                _Country = value
            End Set
        End Property

        Public ReadOnly Property CountryRecord As CountryRecord
            Get
                Return _CountryRecord
            End Get
        End Property

        Public ReadOnly Property ReturnValue As Boolean
            Get
                Return _ReturnValue
            End Get
        End Property

        Public Sub New()
        End Sub

#End Region

#Region " Private Functions "

        Protected Overrides Sub Process()

            If String.IsNullOrEmpty(_Country) = False Then
                Dim colCountryRecord As List(Of CountryRecord) = Nothing
                Using DB As New DBGlobal(False)
                    ' A two-character input is always treated as an ID, never as a name.
                    If _Country.Length = 2 Then
                        colCountryRecord = DB.DB.SelectAll(Of CountryRecord)("ID", Country)
                    Else
                        Dim sOptions As New SearchOptions
                        ' An ends-with match can return several records, and only the first is
                        ' kept.
                        sOptions.FilterOptions.Add(New FilterByOptions("Country_Name", FilterByOptions.FilterOperatorOptions.EndsWith, Country))
                        colCountryRecord = DB.DB.SelectAll(Of CountryRecord)(sOptions)
                    End If
                End Using

                If Not colCountryRecord Is Nothing AndAlso colCountryRecord.Count > 0 Then
                    _CountryRecord = colCountryRecord.First
                    _Country = _CountryRecord.ID
                    _ReturnValue = True
                End If

            End If

        End Sub

        ''' <summary>
        ''' No separate validation is done. An empty Country simply leaves ReturnValue False.
        ''' </summary>
        Protected Overrides Sub Validate()
        End Sub

#End Region

    End Class

End Namespace
