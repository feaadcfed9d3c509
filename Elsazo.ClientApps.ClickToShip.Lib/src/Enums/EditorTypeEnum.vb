Namespace Enums
    ''' <summary>
    ''' ImportFieldDefinitions.EditorType: the editor the import wizard gives a field that is
    ''' filled with a value of the user's instead of a source column.
    ''' </summary>
    Public Enum EditorTypeEnum
        ReadWriteString = 1
        Country = 2
        [Date] = 3
        Currency = 4
        WeightUnit = 5
        VolumeUnit = 6
        Product = 7
        Numeric = 8
        AccountRegistration = 9
        CheckBox = 10
        ExporterType = 11
    End Enum
End Namespace
