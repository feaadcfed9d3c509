Imports Elsazo.ClientApps.Lib.Framework
Imports System.ComponentModel
Imports System.Transactions
Imports System.Data.SqlClient
Imports Elsazo.ClientApps.ClicktoShip.DBs.DataEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Services
Imports VistaDB
Imports VistaDB.Provider
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums


''' <summary>
''' Wraps the main database behind IBaseDB and picks the VistaDB or SQL Server class from the
''' configured engine. Disposing closes the connection, so use it in a Using block.
''' </summary>
Public Class DBMain
    Implements IDisposable
    ''' <summary>
    ''' Get the database object
    ''' </summary>
    ''' <value>IBaseDB</value>
    ''' <returns>IBaseDB</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DB As IBaseDB

    ''' <summary>
    ''' Set once in the constructor. The other wrappers in this file do not keep the engine.
    ''' </summary>
    Private _ProviderType As DBProvider = Nothing

    ''' <summary>
    ''' Get databe Provider Type (VistaDB or SQLServer)
    ''' </summary>
    ''' <value> DBProvider </value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ProviderType As DBProvider
        Get
            Return _ProviderType
        End Get
    End Property

    ''' <summary>
    ''' The constructor for the database class
    ''' </summary>
    ''' <param name="StartTransaction">optional parameter indicates if should start a transaction for the database</param>
    ''' <remarks></remarks>
    Public Sub New(Optional StartTransaction As Boolean = False)

        'Check the DB Type
        _ProviderType = DBSettings.GetDBConnectionInformation().CurrentEngine

        'Instantiate database object based on the engine
        Select Case _ProviderType
            ' The engine is read once, when the object is built, so a later settings change
            ' does not affect an existing instance. If the engine matches neither case, DB is
            ' left Nothing.
            Case DBProvider.VistaDB
                Me.DB = New DBMainVistaDB(StartTransaction)
            Case DBProvider.SQLServer
                Me.DB = New DBMainSQLServer(StartTransaction)
        End Select

    End Sub

    ''' <summary>
    ''' Only closes the connection and does not look at the disposing flag. A second call finds
    ''' disposedValue set and does nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me.DB.Connection.Close()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

Public Class DBGlobal
    Implements IDisposable
    ''' <summary>
    ''' Get the database object
    ''' </summary>
    ''' <value>IBaseDB</value>
    ''' <returns>IBaseDB</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DB As IBaseDB

    ''' <summary>
    ''' The constructor for the database class
    ''' </summary>
    ''' <param name="StartTransaction">optional parameter indicates if should start a transaction for the database</param>
    ''' <remarks></remarks>
    Public Sub New(Optional StartTransaction As Boolean = False)
        ' Same engine switch as DBMain, but the provider is not stored.
        Select Case DBSettings.GetDBConnectionInformation().CurrentEngine
            Case DBProvider.VistaDB
                Me.DB = New DBGlobalVistaDB(StartTransaction)
            Case DBProvider.SQLServer
                Me.DB = New DBGlobalSQLServer(StartTransaction)
        End Select

    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me.DB.Connection.Close()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

Public Class DBRegion
    Implements IDisposable
    ''' <summary>
    ''' Get the database object
    ''' </summary>
    ''' <value>IBaseDB</value>
    ''' <returns>IBaseDB</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DB As IBaseDB

    ''' <summary>
    ''' The constructor for the database class
    ''' </summary>
    ''' <param name="RegionCode">The region code that is used to identify the db</param>
    ''' <param name="StartTransaction">optional parameter indicates if should start a transaction for the database</param>
    ''' <remarks></remarks>
    Public Sub New(RegionCode As String, Optional StartTransaction As Boolean = False)
        ' RegionCode is passed unchanged to the engine-specific class. DBSettingsService opens
        ' region D with "D".
        Select Case DBSettings.GetDBConnectionInformation().CurrentEngine
            Case DBProvider.VistaDB
                Me.DB = New DBRegionVistaDB(RegionCode, StartTransaction)
            Case DBProvider.SQLServer
                Me.DB = New DBRegionSQLServer(RegionCode, StartTransaction)
        End Select

    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me.DB.Connection.Close()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

Public Class DBAddressbook
    Implements IDisposable
    ''' <summary>
    ''' Get the database object
    ''' </summary>
    ''' <value>IBaseDB</value>
    ''' <returns>IBaseDB</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DB As IBaseDB

    ''' <summary>
    ''' The constructor for the database class
    ''' </summary>
    ''' <param name="StartTransaction">optional parameter indicates if should start a transaction for the database</param>
    ''' <remarks></remarks>
    Public Sub New(Optional StartTransaction As Boolean = False)
        Select Case DBSettings.GetDBConnectionInformation().CurrentEngine
            Case DBProvider.VistaDB
                Me.DB = New DBAddressBookVistaDB(StartTransaction)
            Case DBProvider.SQLServer
                Me.DB = New DBAddressBookSQLServer(StartTransaction)
        End Select

    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me.DB.Connection.Close()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

Public Class DBLocal
    Implements IDisposable
    ''' <summary>
    ''' Get the database object
    ''' </summary>
    ''' <value>IBaseDB</value>
    ''' <returns>IBaseDB</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DB As IBaseDB

    ''' <summary>
    ''' The constructor for the database class
    ''' </summary>
    ''' <param name="StartTransaction">optional parameter indicates if should start a transaction for the database</param>
    ''' <remarks></remarks>
    Public Sub New(Optional StartTransaction As Boolean = False)
        Select Case DBSettings.GetDBConnectionInformation().CurrentEngine
            Case DBProvider.VistaDB
                Me.DB = New DBLocalVistaDB(StartTransaction)
            Case DBProvider.SQLServer
                Me.DB = New DBLocalSQLServer(StartTransaction)
        End Select

    End Sub

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me.DB.Connection.Close()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' This is the password applied to every VistaDB connection string that
''' DBConnectionStringHelper builds.
''' </summary>
Public Class DBPassword

    'Add the password here
    Public Shared ReadOnly Password As String = "<DATABASE_PASSWORD>"

End Class
