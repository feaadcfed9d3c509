''' <summary>
''' Records, for one tax profile ID, whether a given country code is taxable.
''' </summary>
Public Class TaxProfileDetail
    Public Property ID As Integer
    Public Property TaxProfileID As Integer
    Public Property CountryCode As String
    Public Property Taxable As Boolean

End Class
