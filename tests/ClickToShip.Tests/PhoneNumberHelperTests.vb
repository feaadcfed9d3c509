''' <summary>
''' Checks that FindNumbers, given text and a region code, returns the numbers it finds in order of
''' appearance, or an empty list when there are none.
''' </summary>
Public Class PhoneNumberHelperTests

    <Fact>
    Public Sub FindNumbers_ReturnsEachNumberWithCountryCodeAndNationalNumber()
        Dim found = New PhoneNumberHelper().FindNumbers("Call 020 7946 0018 or 0161 496 0754 today", "GB")

        Assert.Equal(2, found.Count)
        Assert.All(found, Sub(n) Assert.Equal(44, n.CountryCode))
        ' The expected national number drops the leading 0, so 020 7946 0018 becomes 2079460018.
        Assert.Equal(2079460018UL, found(0).NationalNumber)
        Assert.Equal(1614960754UL, found(1).NationalNumber)
    End Sub

    <Fact>
    Public Sub FindNumbers_TextWithoutNumbers_ReturnsEmptyList()
        Assert.Empty(New PhoneNumberHelper().FindNumbers("no numbers here", "GB"))
    End Sub

End Class
