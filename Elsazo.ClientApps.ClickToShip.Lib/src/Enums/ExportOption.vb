' Picks the export file format: Excel or CSV.
Namespace Enums
    Public Enum ExportOption
        Excel = 1
        CSV = 2
    End Enum
End Namespace
