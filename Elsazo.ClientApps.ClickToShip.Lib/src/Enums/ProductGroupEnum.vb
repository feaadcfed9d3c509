Namespace Enums
    ''' <summary>
    ''' The product groups; ToString gives the group code ("DOM", "EXP") used on accounts, products
    ''' and waybills.
    ''' </summary>
    Public Enum ProductGroupEnum
        DOM = 1
        EXP = 2
    End Enum
End Namespace
