' Maps one row of dbo.Pack_References for LINQ to SQL, using the same scheme as
' PackPickupDetailRecord. The framework loads rows straight into the storage fields, while each
' setter compares, raises PropertyChanging, writes, then raises PropertyChanged. CreatedBy and
' CreatedDate are NOT NULL, so both need values before a new row is inserted; ModifiedBy and
' ModifiedDate may stay Nothing. Deleted is a plain Bit column that this class only stores, and
' nothing here filters rows on it.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Contracts
<Table(Name:="dbo.Pack_References")> Public Class Pack_Reference
    Implements INotifyPropertyChanging, INotifyPropertyChanged
#Region "Fields"
    ''' <summary>
    ''' _ID is filled by the database identity; _CRMCustomerID is an ordinary Int column that
    ''' callers set.
    ''' </summary>
    Private _ID, _CRMCustomerID As Integer
    Private _ReferenceType, _Reference, _ReferenceDesc, _CreatedBy, _ModifiedBy As String
    Private _CreatedDate As Date
    ''' <summary>
    ''' Nullable, unlike _CreatedDate, so a row that has never been modified can carry NULL here.
    ''' </summary>
    Private _ModifiedDate As Nullable(Of Date)
    Private _Deleted As Boolean

#End Region

#Region "INotifyPropertyChanging Members"
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
#End Region

#Region "INotifyPropertyChanged Members"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' One shared args object with an empty property name is reused for every changing
    ''' notification.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region

#Region "Constructors"
    ''' <summary>
    ''' LINQ to SQL needs this parameterless constructor to create rows before it fills their
    ''' storage fields.
    ''' </summary>
    Public Sub New()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The value is left out of the INSERT and written back into _ID after submit, without going
    ''' through the setter.
    ''' </summary>
    <Column(storage:="_ID", autosync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            If ((Me._ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._ID = value
                Me.SendPropertyChanged("ID")
            End If
        End Set
    End Property

    <Column(storage:="_CRMCustomerID", DbType:="Int NOT NULL")> _
    Public Property CRMCustomerID() As Integer
        Get
            Return Me._CRMCustomerID
        End Get
        Set(ByVal value As Integer)
            If ((Me._CRMCustomerID = value) = False) Then
                Me.SendPropertyChanging()
                Me._CRMCustomerID = value
                Me.SendPropertyChanged("CRMCustomerID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' ReferenceType is VarChar while Reference and ReferenceDesc are NVarChar, so characters
    ''' outside the database code page survive only in the NVarChar columns; in VarChar they come
    ''' back as question marks.
    ''' </summary>
    <Column(storage:="_ReferenceType", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property ReferenceType() As String
        Get
            Return Me._ReferenceType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ReferenceType, value) = False) Then
                Me.SendPropertyChanging()
                Me._ReferenceType = value
                Me.SendPropertyChanged("ReferenceType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(50) holds any Unicode text up to 50 characters; CanBeNull false matches NOT NULL,
    ''' though the setter still accepts Nothing.
    ''' </summary>
    <Column(storage:="_Reference", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property Reference() As String
        Get
            Return Me._Reference
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Reference, value) = False) Then
                Me.SendPropertyChanging()
                Me._Reference = value
                Me.SendPropertyChanged("Reference")
            End If
        End Set
    End Property

    <Column(storage:="_ReferenceDesc", DbType:="NVarChar(100)")> _
    Public Property ReferenceDesc() As String
        Get
            Return Me._ReferenceDesc
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ReferenceDesc, value) = False) Then
                Me.SendPropertyChanging()
                Me._ReferenceDesc = value
                Me.SendPropertyChanged("ReferenceDesc")
            End If
        End Set
    End Property

    <Column(storage:="_CreatedBy", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property CreatedBy() As String
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CreatedBy, value) = False) Then
                Me.SendPropertyChanging()
                Me._CreatedBy = value
                Me.SendPropertyChanged("CreatedBy")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Left at its default DateTime.MinValue, this value lies below the SQL DateTime range and the
    ''' insert fails.
    ''' </summary>
    <Column(storage:="_CreatedDate", DbType:="DateTime NOT NULL")> _
    Public Property CreatedDate() As DateTime
        Get
            Return Me._CreatedDate
        End Get
        Set(ByVal value As DateTime)
            ' DateTime.Compare looks only at ticks, so two values with equal ticks but different
            ' Kind count as equal and raise no events.
            If (DateTime.Compare(Me._CreatedDate, value) = 0) = False Then
                Me.SendPropertyChanging()
                Me._CreatedDate = value
                Me.SendPropertyChanged("CreatedDate")
            End If
        End Set
    End Property

    <Column(storage:="_ModifiedBy", DbType:="VarChar(50)")> _
    Public Property ModifiedBy() As String
        Get
            Return Me._ModifiedBy
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ModifiedBy, value) = False) Then
                Me.SendPropertyChanging()
                Me._ModifiedBy = value
                Me.SendPropertyChanged("ModifiedBy")
            End If
        End Set
    End Property

    <Column(storage:="_ModifiedDate", DbType:="DateTime")> _
    Public Property ModifiedDate() As Nullable(Of Date)
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As Nullable(Of Date))
            ' Nothing over Nothing raises nothing; a date over Nothing, or Nothing over a date,
            ' raises both events.
            If (_ModifiedDate.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property

    <Column(storage:="_Deleted", DbType:="Bit NOT NULL")> _
    Public Property Deleted() As Boolean
        Get
            Return Me._Deleted
        End Get
        Set(ByVal value As Boolean)
            ' Bit NOT NULL maps to Boolean; only a real flip between True and False raises events.
            If (Me._Deleted = value) = False Then
                Me.SendPropertyChanging()
                Me._Deleted = value
                Me.SendPropertyChanged("Deleted")
            End If
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Must run before the field is written so that a tracking DataContext can snapshot the
    ''' original values.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Runs after the write, with the property's name, for listeners that refresh from the new
    ''' value.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region
End Class
End Namespace
