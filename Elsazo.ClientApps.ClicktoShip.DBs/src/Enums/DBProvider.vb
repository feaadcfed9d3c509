' Provider value passed to GetConnectionString; the values start at 1, so 0 is not a member.
Namespace Enums
    Public Enum DBProvider
        VistaDB = 1
        SQLServer = 2
        NotSupported = 3
    End Enum

End Namespace
