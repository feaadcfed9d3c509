' Holds three string fields for a collection: its package type, a second reference and an
' additional address.
Imports System

Public Class CollectionDetailsPackageTypeModel

    Public Property PackageType As String
    Public Property Reference2 As String
    Public Property AdditionalAddress As String

End Class
