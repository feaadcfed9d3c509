' Defines thin database classes that each build a connection string and pass it, with a
' transaction flag and an isolation level, to the generic BaseDBNew base typed by its connection
' class. Most classes get their string from DBConnectionStringHelper.GetConnectionString, using a
' DBProvider value, a DBFileEnum value and the location read from
' DBSettings.GetDBConnectionInformation each time one is constructed. The region classes first
' turn a one-letter code into a DBFileEnum value. VistaDBHelper instead builds a VistaDB string
' for any file path it is given. None of the classes keeps state of its own beyond what the base
' constructor receives.
Imports VistaDB
Imports VistaDB.Provider
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports Elsazo.ClientApps.Lib.Framework
Imports System.Data.SqlClient
Imports System.Data.Common

#Region "VistaDB 6 Databases"

Friend Class DBGlobalVistaDB
    Inherits BaseDBNew(Of VistaDBConnection)

#Region "Instance Variables"
#End Region

#Region "Constructors"
    ''' <summary>
    ''' StartTransaction defaults to False and goes to the base together with ReadCommitted
    ''' isolation, like the other VistaDB file classes.
    ''' </summary>
    Friend Sub New(Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.VistaDB, DBFileEnum.GlobalDB, DBSettings.GetDBConnectionInformation.Location), StartTransaction, IsolationLevel.ReadCommitted)
    End Sub
#End Region

End Class

Friend Class DBLocalVistaDB
    Inherits BaseDBNew(Of VistaDBConnection)

#Region "Instance Variables"
#End Region

#Region "Constructors"
    Friend Sub New(Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.VistaDB, DBFileEnum.LocalDB, DBSettings.GetDBConnectionInformation.Location), StartTransaction, IsolationLevel.ReadCommitted)
    End Sub
#End Region

End Class

Friend Class DBMainVistaDB
    Inherits BaseDBNew(Of VistaDBConnection)

#Region "Instance Variables"
#End Region

#Region "Constructors"
    Friend Sub New(Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.VistaDB, DBFileEnum.MainDB, DBSettings.GetDBConnectionInformation.Location), StartTransaction, IsolationLevel.ReadCommitted)
    End Sub
#End Region

End Class

Friend Class DBRegionVistaDB
    Inherits BaseDBNew(Of VistaDBConnection)

#Region "Instance Variables"
#End Region

#Region "Constructors"
    ''' <summary>
    ''' RegionCode is mapped inside the MyBase.New argument list, before the instance exists, so the
    ''' mapping function has to be Shared; any code other than A to D connects to the main database
    ''' file.
    ''' </summary>
    Friend Sub New(RegionCode As String, Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.VistaDB, GetRegionEnum(RegionCode), DBSettings.GetDBConnectionInformation.Location), StartTransaction, IsolationLevel.ReadCommitted)
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' For example, "B" gives RegionBDB (102), while "E" or Nothing falls through to Case Else and
    ''' returns MainDB (0).
    ''' </summary>
    Private Shared Function GetRegionEnum(RegionCode As String) As DBFileEnum
        Select Case RegionCode
            Case "A"
                Return DBFileEnum.RegionADB
            Case "B"
                Return DBFileEnum.RegionBDB
            Case "C"
                Return DBFileEnum.RegionCDB
            Case "D"
                Return DBFileEnum.RegionDDB
            Case Else
                Return DBFileEnum.MainDB
        End Select
    End Function
#End Region

End Class
#End Region

#Region "VistaDB 3 Databases"

Friend Class DBAddressBookVistaDB
    Inherits BaseDBNew(Of VistaDBConnection)

#Region "Constructors"
    Friend Sub New(Optional StartTransaction As Boolean = False)
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.VistaDB, DBFileEnum.AddressbookDB, DBSettings.GetDBConnectionInformation.Location), StartTransaction, IsolationLevel.ReadCommitted)
    End Sub
#End Region

End Class

Friend Class VistaDBHelper
    Inherits BaseDBNew(Of VistaDBConnection)

#Region "Instance Variables"
#End Region

#Region "Constructors"
    Friend Sub New(Path As String)
        ' Unlike the other classes, this one always passes False for StartTransaction and uses
        ' ReadUncommitted isolation.
        MyBase.New(GetVistaDBConnectionString(Path), False, IsolationLevel.ReadUncommitted)
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Opens the file at Path in nonexclusive read-write mode, so other connections can use it at
    ''' the same time, and uses the shared password from DBPassword.
    ''' </summary>
    Private Shared Function GetVistaDBConnectionString(Path As String) As String

        Return New VistaDBConnectionStringBuilder With {
            .OpenMode = VistaDBDatabaseOpenMode.NonexclusiveReadWrite,
            .Password = DBPassword.Password,
            .DataSource = Path
        }.ConnectionString

    End Function

#End Region

End Class
#End Region
Public Class DBRegionSQLServer
    Inherits BaseDBNew(Of SqlConnection)

#Region "Instance Variables"

#End Region

#Region "Constructors"
    Public Sub New(RegionCode As String, Optional StartTransaction As Boolean = False)
        ' Reads at ReadUncommitted, unlike the VistaDB region class, and is Public where the
        ' VistaDB classes are Friend.
        MyBase.New(DBConnectionStringHelper.GetConnectionString(DBProvider.SQLServer, GetRegionEnum(RegionCode), DBSettings.GetDBConnectionInformation.Location), StartTransaction, IsolationLevel.ReadUncommitted)
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Repeats the mapping in DBRegionVistaDB.GetRegionEnum, so a new region code has to be added
    ''' to both for the two providers to agree.
    ''' </summary>
    Private Shared Function GetRegionEnum(RegionCode As String) As DBFileEnum
        Select Case RegionCode
            Case "A"
                Return DBFileEnum.RegionADB
            Case "B"
                Return DBFileEnum.RegionBDB
            Case "C"
                Return DBFileEnum.RegionCDB
            Case "D"
                Return DBFileEnum.RegionDDB
            Case Else
                Return DBFileEnum.MainDB
        End Select
    End Function

#End Region

End Class
