' Maps one row of dbo.Pack_RegistrationsSources for LINQ to SQL: a generated numeric key and a
' name. The setters follow the same sequence used for change tracking: compare, notify before,
' write, notify after.
Imports System.ComponentModel
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports System.Data.Linq.Mapping

Namespace Contracts

    <Table(Name:="dbo.Pack_RegistrationsSources")> Public Class PackRegistrationSourceRecord
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region " Private Fields "

        Private _SourceID As Integer
        Private _SourceName As String

#End Region

#Region " Properties "

        ''' <summary>
        ''' The database assigns this key, so any value set before insert is not sent, and the
        ''' generated one is written back once the insert succeeds.
        ''' </summary>
        <Column(Storage:="_SourceID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property SourceID() As Integer
            Get
                Return _SourceID
            End Get
            Set(ByVal value As Integer)
                If _SourceID <> value Then
                    Me.SendPropertyChanging()
                    _SourceID = value
                    Me.SendPropertyChanged("SourceID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CanBeNull:=False tells the mapping the column rejects nulls, but the setter itself still
        ''' accepts Nothing; the 50-character limit is not enforced here either.
        ''' </summary>
        <Column(Storage:="_SourceName", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property SourceName() As String
            Get
                Return _SourceName
            End Get
            Set(ByVal value As String)
                ' The comparison is ordinal and accepts Nothing, so only a real text change,
                ' including a change of case, raises the events.
                If Not String.Equals(_SourceName, value) Then
                    Me.SendPropertyChanging()
                    _SourceName = value
                    Me.SendPropertyChanged("SourceName")
                End If
            End Set
        End Property

#End Region

#Region " Infrastructure "
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' A new arguments object per call carries the exact property name, unlike the shared one
        ''' used for changing notifications.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class

End Namespace
