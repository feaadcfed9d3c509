''' <summary>
''' Defines the list of different credit card types.
''' </summary>
Public Enum CreditCardTypes
    ''' <summary>
    ''' Numbering starts at 1, so an unset value of 0 matches no card type.
    ''' </summary>
    Visa = 1
    MasterCard = 2
    AmericanExpress = 3
    DinersClub = 4
    PayPal = 5
End Enum
