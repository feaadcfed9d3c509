Option Strict On
Option Explicit On


Namespace Contracts
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Pack_ClientInfoLog")> _
    Public Class PackClientInfoLogRecord
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _ID As Integer

        Private _RegGuid As System.Nullable(Of System.Guid)

        Private _Entity As String

        Private _AppVersion As String

        Private _OSVersion As String

        Private _Activity As Short

        Private _TS As Date

        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ID() As Integer
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Integer)
                If (Me._ID <> value) Then
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RegGuid", DbType:="UniqueIdentifier")> _
        Public Property RegGuid() As System.Nullable(Of System.Guid)
            Get
                Return Me._RegGuid
            End Get
            Set(ByVal value As System.Nullable(Of System.Guid))
                If (Me._RegGuid.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RegGuid = value
                    Me.SendPropertyChanged("RegGuid")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Entity", DbType:="Char(3)")> _
        Public Property Entity() As String
            Get
                Return Me._Entity
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Entity, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Entity = value
                    Me.SendPropertyChanged("Entity")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AppVersion", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property AppVersion() As String
            Get
                Return Me._AppVersion
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._AppVersion, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._AppVersion = value
                    Me.SendPropertyChanged("AppVersion")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OSVersion", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property OSVersion() As String
            Get
                Return Me._OSVersion
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._OSVersion, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._OSVersion = value
                    Me.SendPropertyChanged("OSVersion")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Activity", DbType:="SmallInt NOT NULL")> _
        Public Property Activity() As Short
            Get
                Return Me._Activity
            End Get
            Set(ByVal value As Short)
                If (Me._Activity <> value) Then
                    Me.SendPropertyChanging()
                    Me._Activity = value
                    Me.SendPropertyChanged("Activity")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TS", DbType:="DateTime NOT NULL")> _
        Public Property TS() As Date
            Get
                Return Me._TS
            End Get
            Set(ByVal value As Date)
                If (Me._TS <> value) Then
                    Me.SendPropertyChanging()
                    Me._TS = value
                    Me.SendPropertyChanged("TS")
                End If
            End Set
        End Property

#Region "Implementations of INotifyPropertyChanging and INotifyPropertyChanged"
        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region
    End Class

End Namespace
