Namespace PresentationEntities
''' <summary>
''' The address handed to frmResolveAddressCallDialog; Entity, City, State and ZipCode come back
''' resolved.
''' </summary>
Public Class ResolveAddressRecord

    Public Property City As String

    Public Property CountryCode As String

    Public Property State As String

    Public Property ZipCode As String

    Public Property ProductGroup As String

    Public Property ProductType As String

    Public Property AdditionalServices As String

    Public Property Entity As String

End Class
End Namespace
