' Maps one row of dbo.Pack_Lists to an object for LINQ to SQL with the same guarded setters: a
' different value raises PropertyChanging, is stored, then raises PropertyChanged with the
' property name. No column is marked as a version and none sets UpdateCheck, so on update LINQ to
' SQL compares the original values of the mapped columns, TS included, which here is an ordinary
' nullable date.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Contracts
<Table(Name:="dbo.Pack_Lists")> _
Public Class PackListRecord
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' Reused for every change notification, so one args object with an empty name serves all
    ''' setters.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _List_ItemID As Integer
    
    Private _List_Name As String
    
    Private _List_ItemCode As String
    
    Private _List_ItemDescription As String
    
    Private _TS As System.Nullable(Of Date)
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Identity key generated by the database; AutoSync OnInsert copies the new number into this
    ''' field after an insert, so a new record holds 0 until it is submitted.
    ''' </summary>
    <Column(Storage:="_List_ItemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property List_ItemID() As Integer
        Get
            Return Me._List_ItemID
        End Get
        Set
            ' Plain integer comparison: assigning 7 over 7 raises no events.
            If ((Me._List_ItemID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._List_ItemID = value
                Me.SendPropertyChanged("List_ItemID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_List_Name", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property List_Name() As String
        Get
            Return Me._List_Name
        End Get
        Set
            If (String.Equals(Me._List_Name, value) = false) Then
                Me.SendPropertyChanging
                Me._List_Name = value
                Me.SendPropertyChanged("List_Name")
            End If
        End Set
    End Property
    
    <Column(Storage:="_List_ItemCode", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property List_ItemCode() As String
        Get
            Return Me._List_ItemCode
        End Get
        Set
            If (String.Equals(Me._List_ItemCode, value) = false) Then
                Me.SendPropertyChanging
                Me._List_ItemCode = value
                Me.SendPropertyChanged("List_ItemCode")
            End If
        End Set
    End Property
    
    <Column(Storage:="_List_ItemDescription", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property List_ItemDescription() As String
        Get
            Return Me._List_ItemDescription
        End Get
        Set
            If (String.Equals(Me._List_ItemDescription, value) = false) Then
                Me.SendPropertyChanging
                Me._List_ItemDescription = value
                Me.SendPropertyChanged("List_ItemDescription")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the currency table's rowversion, this is a nullable DateTime that the mapping marks
    ''' neither generated nor versioned.
    ''' </summary>
    <Column(Storage:="_TS", DbType:="DateTime")>  _
    Public Property TS() As System.Nullable(Of Date)
        Get
            Return Me._TS
        End Get
        Set
            ' Nullable(Of Date).Equals counts two empty values as equal, so only a different date,
            ' or a switch between a date and Nothing, raises the events.
            If (Me._TS.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._TS = value
                Me.SendPropertyChanged("TS")
            End If
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, PackListRecord.emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Creates new args carrying the name passed by the setter on each call, and does nothing when
    ''' no handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
