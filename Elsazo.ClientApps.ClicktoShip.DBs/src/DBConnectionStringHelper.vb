' Builds ADO.NET connection strings for the application's databases under either VistaDB or SQL
' Server, and maps each DBFileEnum value to a file name or catalog name. GetConnectionString picks
' a private builder by the provider passed in. Each builder gets its name from the two-argument
' GetDBName and falls back to the configured location when no folder or host is given. The
' one-argument GetDBName gives the same names but chooses the naming scheme from the currently
' configured engine.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports VistaDB
Imports VistaDB.Provider
Imports System.IO
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Friend Class DBConnectionStringHelper


    Friend Shared Function GetConnectionString(DBProvider As DBProvider, DBName As DBFileEnum, DBLocation As String) As String
        ' Stays empty when DBProvider matches neither case, and that empty string is what the
        ' caller gets back.
        Dim ConnectionString = String.Empty

        ' The database name used below comes from the two-argument GetDBName. That overload
        ' follows this DBProvider argument, not the configured engine.
        Select Case DBProvider
            Case DBProvider.VistaDB
                ConnectionString = GetVistaDBConnectionString(DBName, DBLocation)
            Case DBProvider.SQLServer
                ConnectionString = GetSQLServerDBConnectionString(DBName, DBLocation)
        End Select

        Return ConnectionString
    End Function

    ''' <summary>
    ''' Naming follows the configured engine, not a parameter: RegionBDB gives "RegionB.dat" under
    ''' VistaDB and "CTS_RegionB" under SQL Server. An unlisted DBName yields an empty string under
    ''' VistaDB but the bare prefix "CTS_" under SQL Server, and any other engine yields an empty
    ''' string.
    ''' </summary>
    Friend Shared Function GetDBName(DBName As DBFileEnum) As String
        Dim FinalDBName As String = String.Empty
        Select Case DBSettingsService.GetDBConnectionInformation().CurrentEngine
            Case DBProvider.VistaDB
                Select Case DBName
                    Case DBFileEnum.MainDB
                        FinalDBName = "Main.dat"
                    Case DBFileEnum.AddressbookDB
                        FinalDBName = "AddressBook.dat"
                    Case DBFileEnum.GlobalDB
                        FinalDBName = "Global.dat"
                    Case DBFileEnum.LocalDB
                        FinalDBName = "Local.dat"
                    Case DBFileEnum.RegionADB
                        FinalDBName = "RegionA.dat"
                    Case DBFileEnum.RegionBDB
                        FinalDBName = "RegionB.dat"
                    Case DBFileEnum.RegionCDB
                        FinalDBName = "RegionC.dat"
                    Case DBFileEnum.RegionDDB
                        FinalDBName = "RegionD.dat"
                End Select
            Case DBProvider.SQLServer
                ' Every SQL Server catalog shares this prefix, so MainDB maps to the catalog
                ' CTS_Main.
                FinalDBName = "CTS_"
                Select Case DBName
                    Case DBFileEnum.MainDB
                        FinalDBName += "Main"
                        Exit Select
                    Case DBFileEnum.AddressbookDB
                        FinalDBName += "AddressBook"
                        Exit Select
                    Case DBFileEnum.GlobalDB
                        FinalDBName += "Global"
                        Exit Select
                    Case DBFileEnum.LocalDB
                        FinalDBName += "Local"
                        Exit Select
                    Case DBFileEnum.RegionADB
                        FinalDBName += "RegionA"
                        Exit Select
                    Case DBFileEnum.RegionBDB
                        FinalDBName += "RegionB"
                        Exit Select
                    Case DBFileEnum.RegionCDB
                        FinalDBName += "RegionC"
                        Exit Select
                    Case DBFileEnum.RegionDDB
                        FinalDBName += "RegionD"
                        Exit Select
                End Select
        End Select

        Return FinalDBName
    End Function
    ''' <summary>
    ''' Same mapping as the one-argument overload, but the caller fixes the provider, so the result
    ''' does not depend on settings; both connection builders below use this overload.
    ''' </summary>
    Friend Shared Function GetDBName(DBName As DBFileEnum, DBProvider As DBProvider) As String
        Dim FinalDBName As String = String.Empty
        Select Case DBProvider
            Case DBProvider.VistaDB
                Select Case DBName
                    Case DBFileEnum.MainDB
                        FinalDBName = "Main.dat"
                    Case DBFileEnum.AddressbookDB
                        FinalDBName = "AddressBook.dat"
                    Case DBFileEnum.GlobalDB
                        FinalDBName = "Global.dat"
                    Case DBFileEnum.LocalDB
                        FinalDBName = "Local.dat"
                    Case DBFileEnum.RegionADB
                        FinalDBName = "RegionA.dat"
                    Case DBFileEnum.RegionBDB
                        FinalDBName = "RegionB.dat"
                    Case DBFileEnum.RegionCDB
                        FinalDBName = "RegionC.dat"
                    Case DBFileEnum.RegionDDB
                        FinalDBName = "RegionD.dat"
                End Select
            Case DBProvider.SQLServer
                FinalDBName = "CTS_"
                Select Case DBName
                    Case DBFileEnum.MainDB
                        FinalDBName &= "Main"
                        Exit Select
                    Case DBFileEnum.AddressbookDB
                        FinalDBName &= "AddressBook"
                        Exit Select
                    Case DBFileEnum.GlobalDB
                        FinalDBName &= "Global"
                        Exit Select
                    Case DBFileEnum.LocalDB
                        FinalDBName &= "Local"
                        Exit Select
                    Case DBFileEnum.RegionADB
                        FinalDBName &= "RegionA"
                        Exit Select
                    Case DBFileEnum.RegionBDB
                        FinalDBName &= "RegionB"
                        Exit Select
                    Case DBFileEnum.RegionCDB
                        FinalDBName &= "RegionC"
                        Exit Select
                    Case DBFileEnum.RegionDDB
                        FinalDBName &= "RegionD"
                        Exit Select
                End Select
        End Select

        Return FinalDBName
    End Function

    ''' <summary>
    ''' Builds a VistaDB file connection that is secured with the shared DBPassword.Password and
    ''' whose data source is a folder joined with the .dat file name.
    ''' </summary>
    Private Shared Function GetVistaDBConnectionString(DBName As DBFileEnum, DatabaseFolder As String) As String
        Dim connectionBuilder = New VistaDBConnectionStringBuilder()

        connectionBuilder.OpenMode = CType(7, VistaDBDatabaseOpenMode)
        connectionBuilder.Password = DBPassword.Password

        Dim FileName = GetDBName(DBName, DBProvider.VistaDB)
        ' A null or empty folder falls back to the configured location; for example, a folder of
        ' Data and LocalDB give Data\Local.dat.
        connectionBuilder.DataSource = Path.Combine(If(String.IsNullOrEmpty(DatabaseFolder), DBSettings.GetDBConnectionInformation().Location, DatabaseFolder), FileName)

        Return connectionBuilder.ConnectionString
    End Function

    ''' <summary>
    ''' Fills a SQL Server string whose third slot is either Windows integrated security or a user
    ''' id and password read from settings. For host SRV1, MainDB and Windows authentication this
    ''' gives "Data Source=SRV1;Initial Catalog=CTS_Main;Integrated Security=true;Pooling=false;".
    ''' </summary>
    Private Shared Function GetSQLServerDBConnectionString(DBName As DBFileEnum, DatabaseHostName As String)
        ' Pooling=false makes each open create a new physical connection rather than reuse one
        ' from the pool.
        Dim DataSourceFormat As String = "Data Source={0};Initial Catalog={1};{2}Pooling=false;"
        Dim WindowsAuth As String = "Integrated Security=true;"
        Dim SQLServerAuth As String = "User Id={0};Password={1};"
        Dim FileName = GetDBName(DBName, DBProvider.SQLServer)
        ' An empty host falls back to the configured location, and any authentication mode other
        ' than Windows takes the SQL Server login branch.
        Return String.Format(DataSourceFormat, If(Not String.IsNullOrEmpty(DatabaseHostName), DatabaseHostName, DBSettings.GetDBConnectionInformation().Location), FileName, If(DBSettings.GetDBConnectionInformation().AuthenticationMode = AuthenticationEnum.Windows, WindowsAuth, String.Format(SQLServerAuth, DBSettings.GetDBConnectionInformation().UserName, DBSettings.GetDBConnectionInformation().Password)))
    End Function
End Class
