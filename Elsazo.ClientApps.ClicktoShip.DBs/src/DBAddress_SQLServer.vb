' Four wrappers that open the SQL Server address book, global, local and main databases. Each
' constructor asks DBConnectionStringHelper for the string of its fixed database, passing the
' configured location as the server host. It hands that string to BaseDBNew with the caller's
' StartTransaction flag and ReadUncommitted isolation.
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Data.SqlClient
Imports System.Transactions
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums

Friend Class DBAddressBookSQLServer
    Inherits BaseDBNew(Of SqlConnection)

    Public Sub New(Optional StartTransaction As Boolean = False)
        ' ReadUncommitted means a transaction begun here can read rows that other sessions have
        ' changed but not yet committed. The other three classes differ from this one only in the
        ' DBFileEnum value they pass.
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.SQLServer, DBFileEnum.AddressbookDB, DBSettings.GetDBConnectionInformation().Location), StartTransaction, System.Data.IsolationLevel.ReadUncommitted)
    End Sub

End Class

Friend Class DBGlobalSQLServer
    Inherits BaseDBNew(Of SqlConnection)

    Public Sub New(Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.SQLServer, DBFileEnum.GlobalDB, DBSettings.GetDBConnectionInformation().Location), StartTransaction, System.Data.IsolationLevel.ReadUncommitted)
    End Sub

End Class

Friend Class DBLocalSQLServer
    Inherits BaseDBNew(Of SqlConnection)


    Public Sub New(Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.SQLServer, DBFileEnum.LocalDB, DBSettings.GetDBConnectionInformation().Location), StartTransaction, System.Data.IsolationLevel.ReadUncommitted)
    End Sub

End Class

Friend Class DBMainSQLServer
    Inherits BaseDBNew(Of SqlConnection)

    Public Sub New(Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.SQLServer, DBFileEnum.MainDB, DBSettings.GetDBConnectionInformation().Location), StartTransaction, System.Data.IsolationLevel.ReadUncommitted)
    End Sub

End Class
