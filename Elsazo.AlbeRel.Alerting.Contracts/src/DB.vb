' DB is a LINQ to SQL DataContext for the "AE" database. It exposes typed tables for four record
' classes and a stored-procedure call that deletes shipments. Each constructor forwards to
' DataContext. The parameterless one reads the connection string from application settings, and
' the others take a caller's connection string or IDbConnection. Where no mapping source is
' passed, all contexts share one attribute-based mapping source.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Reflection
Imports Elsazo.AlbeRel.Alerting.Contracts.LinqOverrides

<Database(Name:="AE")> _
Public Class DB
    Inherits DataContext

    ''' <summary>
    ''' This is shared across instances, so the model derived from Table, Column and Function
    ''' attributes is reused by every context built without an explicit mapping source.
    ''' </summary>
    Private Shared mappingSource As MappingSource = New AttributeMappingSource()

#Region " Constructors "

    Public Sub New()
        MyBase.New(My.MySettings.Default.AEConnectionString, mappingSource)
    End Sub

    Public Sub New(ByVal connection As String)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As IDbConnection)
        MyBase.New(connection, mappingSource)
    End Sub

    ''' <summary>
    ''' This overload lets a caller swap in another mapping source, for example an XML mapping, in
    ''' place of the shared attribute one.
    ''' </summary>
    Public Sub New(ByVal connection As String, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As IDbConnection, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

#End Region

#Region " Table Definitions "

    Public ReadOnly Property SystemCustomerSettingRecords() As Table(Of SystemCustomerSettingRecord)
        Get
            ' GetTable returns the context-owned table for the entity type. Queries over it stay
            ' deferred until enumerated.
            Return Me.GetTable(Of SystemCustomerSettingRecord)()
        End Get
    End Property

    Public ReadOnly Property CustomerRecords() As Table(Of CustomerRecord)
        Get
            Return Me.GetTable(Of CustomerRecord)()
        End Get
    End Property

#End Region

#Region " Stored Procedures Exposed as Methods "

    Public ReadOnly Property AWBProductTypeRecords() As Table(Of AWBProductTypeRecord)
        Get
            Return Me.GetTable(Of AWBProductTypeRecord)()
        End Get
    End Property

    Public ReadOnly Property AWBRecords() As Table(Of AWBRecord)
        Get
            Return Me.GetTable(Of AWBRecord)()
        End Get
    End Property

    <[Function](Name:="dbo.udp_DeleteShipments")>
    Public Function DeleteShipments(<Parameter(Name:="AWB", DbType:="VarChar(50)")> aWB As String, _
     <Parameter(Name:="OriginEntity", DbType:="VarChar(3)")> originEntity As String, _
     <Parameter(Name:="ProductGroup", DbType:="VarChar(3)")> productGroup As String) As Integer


        ' ExecuteMethodCall reads the Function and Parameter attributes of this very method
        ' through reflection. The argument order must therefore match the declared parameters
        ' exactly.
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, DirectCast(MethodInfo.GetCurrentMethod(), MethodInfo), aWB, originEntity, productGroup)

        ' ReturnValue carries the procedure's integer return code. CInt fails if the procedure
        ' returns nothing convertible.
        Return CInt(result.ReturnValue)

    End Function


#End Region

End Class
