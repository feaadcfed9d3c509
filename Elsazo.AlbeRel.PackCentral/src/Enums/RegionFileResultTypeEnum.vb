' Identifies the kinds of region file result records, numbered 1 to 9.
Namespace Enums

    Public Enum RegionFileResultTypeEnum
        ''' <summary>
        ''' No member is 0, so a default value matches none of them.
        ''' </summary>
        PostCodesRecords = 1
        ServiceAreasRecords = 2
        ServiceAreasDetailsRecords = 3
        EntitiesRecords = 4
        CitiesRecords = 5
        EntitiesLocationsRecords = 6
        StatesRecords = 7
        CountriesRecords = 8
        CurrenciesRecords = 9

    End Enum

End Namespace
