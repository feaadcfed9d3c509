Option Strict On
Option Explicit On


Namespace Contracts
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Pack_ClientAddressBook")> _
    Public Class PackClientAddressBookRecord
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _RegistrationGUID As System.Guid

        Private _AddressBook As System.Data.Linq.Binary

        Private _BackupReference As System.Guid

        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RegistrationGUID", DbType:="UniqueIdentifier NOT NULL")> _
        Public Property RegistrationGUID() As System.Guid
            Get
                Return Me._RegistrationGUID
            End Get
            Set(ByVal value As System.Guid)
                If ((Me._RegistrationGUID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._RegistrationGUID = value
                    Me.SendPropertyChanged("RegistrationGUID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressBook", DbType:="VarBinary(MAX) NOT NULL", CanBeNull:=False, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
        Public Property AddressBook() As System.Data.Linq.Binary
            Get
                Return Me._AddressBook
            End Get
            Set(ByVal value As System.Data.Linq.Binary)
                If (Object.Equals(Me._AddressBook, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._AddressBook = value
                    Me.SendPropertyChanged("AddressBook")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BackupReference", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=True)> _
        Public Property BackupReference() As System.Guid
            Get
                Return Me._BackupReference
            End Get
            Set(ByVal value As System.Guid)
                If ((Me._BackupReference = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._BackupReference = value
                    Me.SendPropertyChanged("BackupReference")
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
