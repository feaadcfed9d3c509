''' <summary>
''' Plain holder with no serialization attributes, keyed by an integer AccountID. It has EORINo and
''' EORINoCountry strings and two mirrored RepExp and RepImp groups, each an authorization flag,
''' start and end dates and a type ID. A Known date range and a KnownNumber complete it. The
''' nullable types let each value be absent instead of defaulting to False, zero or the minimum
''' date.
''' </summary>
Public Class ImportExportDetail
    Public Property AccountID As Integer
    Public Property EORINoCountry As String
    Public Property EORINo As String
    Public Property RepExpAuthorization As Boolean?
    Public Property RepExpStartDate As Date?
    Public Property RepExpEndDate As Date?
    Public Property RepExpTypeID As Integer?
    Public Property RepImpAuthorization As Boolean?
    Public Property RepImpStartDate As Date?
    Public Property RepImpEndDate As Date?
    Public Property RepImpTypeID As Integer?
    Public Property KnownFromDate As Date?
    Public Property KnownToDate As Date?
    Public Property KnownNumber As String

End Class
