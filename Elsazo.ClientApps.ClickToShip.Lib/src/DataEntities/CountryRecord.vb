' Holds one country row, keyed by its country code string. Each row carries a currency code, eight
' postcode masks, a region file name, and flags for whether a state is required and whether short
' codes are enabled or enforced.
Imports Elsazo.ClientApps.[Lib].Framework

Namespace DataEntities
<TableInfo("Countries", "ID", False)>
Public Class CountryRecord
    
    Public Property Country_Name As String
    Public Property Currency_Code As String

    Public Property PcMask As String
    Public Property PcMask1 As String
    Public Property PcMask2 As String
    Public Property PcMask3 As String
    Public Property PcMask4 As String
    Public Property PcMask5 As String
    Public Property PcMask6 As String
    Public Property PcMask7 As String

    <ColumnInfo("Region_File")> Public Property RegionFile As String
    Public Property StateFieldRequired As Boolean
    Public Property ShortCodeEnabled As Boolean
    Public Property ShortCodeEnforced As Boolean

    ''' <summary>
    ''' ColumnInfo binds ID to the Country_Code column, so the key is a string code rather than a
    ''' number.
    ''' </summary>
    <ColumnInfo("Country_Code")> Public Property ID As String


End Class
End Namespace
