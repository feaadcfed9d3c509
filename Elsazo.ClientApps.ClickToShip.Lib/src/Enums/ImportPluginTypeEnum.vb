' Names the source an import plugin reads from: file, SQL or ODBC.
Namespace Enums
    Public Enum ImportPluginTypeEnum
        File = 1
        SQL = 2
        ODBC = 3
    End Enum
End Namespace
