Option Strict On
Option Explicit On


Namespace Contracts
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Pack_MinSupportedAppVersion")> _
    Public Class PackMinSupportedAppVersionRecord
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _ID As Short

        Private _AppVersion As String

        Private _Entity As String

        Private _RegistrationGUID As System.Nullable(Of System.Guid)

        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
        Public Property ID() As Short
            Get
                Return Me._ID
            End Get
            Set(ByVal value As Short)
                If (Me._ID <> value) Then
                    Me.SendPropertyChanging()
                    Me._ID = value
                    Me.SendPropertyChanged("ID")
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

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RegistrationGUID", DbType:="UniqueIdentifier")> _
        Public Property RegistrationGUID() As System.Nullable(Of System.Guid)
            Get
                Return Me._RegistrationGUID
            End Get
            Set(ByVal value As System.Nullable(Of System.Guid))
                If (Me._RegistrationGUID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RegistrationGUID = value
                    Me.SendPropertyChanged("RegistrationGUID")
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
