' Stand-in for VistaDB's VistaDBDatabaseOpenMode: how a database file is opened (SQLite file).
Namespace VistaDB

    ''' <summary>
    ''' The two modes the callers name. Any other value (the connection-string helper casts 7)
    ''' opens the file for reading and writing, shared with other connections.
    ''' </summary>
    Public Enum VistaDBDatabaseOpenMode
        NonexclusiveReadWrite = 1
        NonexclusiveReadOnly = 2
    End Enum

End Namespace
