' Maps one row of the dbo.Currencies table to an object for LINQ to SQL and reports each real
' property change. Every setter compares the incoming value with its backing field and, only when
' they differ, calls SendPropertyChanging, assigns the field, then calls SendPropertyChanged with
' the property name. The Column attributes name the private fields as storage, so LINQ to SQL
' fills them directly when loading rows. Every column except TS sets UpdateCheck Never, leaving
' the TS rowversion as the concurrency check on update.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Contracts
<Table(Name:="dbo.Currencies")> _
Public Class PackCurrencyRecord
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' One shared instance with an empty property name serves every PropertyChanging call, so
    ''' listeners learn only that the object is about to change, not which member.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _Curr_CurrencyCode As String
    
    Private _Curr_CurrencyName As String
    
    Private _Curr_Units As String
    
    Private _Curr_Factor As System.Nullable(Of Single)
    
    Private _Curr_Symbol As String
    
    Private _TS As System.Data.Linq.Binary
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    <Column(Storage:="_Curr_CurrencyCode", DbType:="Char(3) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Curr_CurrencyCode() As String
        Get
            Return Me._Curr_CurrencyCode
        End Get
        Set
            ' String.Equals here is ordinal and case-sensitive and accepts Nothing on either side,
            ' so changing "usd" to "USD" raises both events while Nothing over Nothing raises
            ' none.
            If (String.Equals(Me._Curr_CurrencyCode, value) = false) Then
                Me.SendPropertyChanging
                Me._Curr_CurrencyCode = value
                Me.SendPropertyChanged("Curr_CurrencyCode")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Curr_CurrencyName", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Curr_CurrencyName() As String
        Get
            Return Me._Curr_CurrencyName
        End Get
        Set
            If (String.Equals(Me._Curr_CurrencyName, value) = false) Then
                Me.SendPropertyChanging
                Me._Curr_CurrencyName = value
                Me.SendPropertyChanged("Curr_CurrencyName")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Curr_Units", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Curr_Units() As String
        Get
            Return Me._Curr_Units
        End Get
        Set
            If (String.Equals(Me._Curr_Units, value) = false) Then
                Me.SendPropertyChanging
                Me._Curr_Units = value
                Me.SendPropertyChanged("Curr_Units")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Curr_Factor", DbType:="Real", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Curr_Factor() As System.Nullable(Of Single)
        Get
            Return Me._Curr_Factor
        End Get
        Set
            ' Nullable(Of Single).Equals treats two empty values as equal and otherwise compares
            ' the numbers, so 1.5 over 1.5 raises nothing while 1.5 over Nothing raises both
            ' events.
            If (Me._Curr_Factor.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Curr_Factor = value
                Me.SendPropertyChanged("Curr_Factor")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Curr_Symbol", DbType:="VarChar(10) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property Curr_Symbol() As String
        Get
            Return Me._Curr_Symbol
        End Get
        Set
            If (String.Equals(Me._Curr_Symbol, value) = false) Then
                Me.SendPropertyChanging
                Me._Curr_Symbol = value
                Me.SendPropertyChanged("Curr_Symbol")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The database writes this stamp on every insert and update; AutoSync Always reads it back
    ''' after each, and IsVersion makes it the value compared to detect a concurrent edit.
    ''' </summary>
    <Column(Storage:="_TS", AutoSync:=AutoSync.Always, DbType:="rowversion", IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property TS() As System.Data.Linq.Binary
        Get
            Return Me._TS
        End Get
        Set
            If (Object.Equals(Me._TS, value) = false) Then
                Me.SendPropertyChanging
                Me._TS = value
                Me.SendPropertyChanged("TS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Runs before the field is overwritten, so a listener such as the LINQ to SQL change tracker
    ''' can still capture the old value.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, PackCurrencyRecord.emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

End Namespace
