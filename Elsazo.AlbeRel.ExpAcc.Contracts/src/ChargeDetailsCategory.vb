''' <summary>
''' Charge details Category enumeration type.
''' </summary>
Public Enum ChargeDetailsCategory As Byte
    ''' <summary>
    ''' There is no zero member, so an unset value is neither Tax nor Surcharge.
    ''' </summary>
    Tax = 1
    Surcharge = 2
End Enum
