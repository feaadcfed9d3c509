' Maps a row of dbo.ProductGroups, a three-character group code and an optional name, to an object
' for LINQ to SQL. Both setters change their field only when the new string differs ordinally from
' the old one, raising PropertyChanging before the assignment and PropertyChanged after.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Contracts
<Table(Name:="dbo.ProductGroups")> _
Public Class ProductGroupRecord
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _Prod_GroupCode As String
    
    Private _Prod_GroupName As String
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Primary key; since no column is versioned and neither sets UpdateCheck, an update checks
    ''' both columns' original values.
    ''' </summary>
    <Column(Storage:="_Prod_GroupCode", DbType:="Char(3) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property Prod_GroupCode() As String
        Get
            Return Me._Prod_GroupCode
        End Get
        Set
            If (String.Equals(Me._Prod_GroupCode, value) = false) Then
                Me.SendPropertyChanging
                Me._Prod_GroupCode = value
                Me.SendPropertyChanged("Prod_GroupCode")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The mapping allows NULL here, so Nothing is a valid name, and String.Equals treats Nothing
    ''' and Nothing as equal.
    ''' </summary>
    <Column(Storage:="_Prod_GroupName", DbType:="VarChar(50)")>  _
    Public Property Prod_GroupName() As String
        Get
            Return Me._Prod_GroupName
        End Get
        Set
            If (String.Equals(Me._Prod_GroupName, value) = false) Then
                Me.SendPropertyChanging
                Me._Prod_GroupName = value
                Me.SendPropertyChanged("Prod_GroupName")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Passes the single shared empty-name args object, so handlers cannot tell which of the two
    ''' properties is about to change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, ProductGroupRecord.emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
