' Maps one row of dbo.Pack_RegistrationsAccounts for LINQ to SQL, linking a registration GUID to a
' customer number. Setters raise PropertyChanging before each real change and PropertyChanged
' after it, which lets change tracking capture the prior state.
Imports System.ComponentModel
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports System.Data.Linq.Mapping

Namespace Contracts

    <Table(Name:="dbo.Pack_RegistrationsAccounts")> Public Class PackRegistrationAccountRecord
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region " Private Fields "

        Private _ID As Integer
        Private _PackRegGUID As Guid
        Private _CRMCustomerID As Integer

#End Region

#Region " Properties "

        ''' <summary>
        ''' Identity column: with IsDbGenerated the value is left out of inserts, and
        ''' AutoSync.OnInsert copies the database-assigned number back into _ID after the insert is
        ''' submitted.
        ''' </summary>
        <Column(Storage:="_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ID() As Integer
            Get
                Return _ID
            End Get
            Set(ByVal value As Integer)
                If _ID <> value Then
                    Me.SendPropertyChanging()
                    _ID = value
                    Me.SendPropertyChanged("ID")
                End If
            End Set
        End Property

        <Column(Storage:="_PackRegGUID", DbType:="UniqueIdentifier NOT NULL")> _
        Public Property PackRegGUID() As Guid
            Get
                Return _PackRegGUID
            End Get
            Set(ByVal value As Guid)
                ' Guid equality compares all sixteen bytes by value.
                If Not (_PackRegGUID = value) Then
                    Me.SendPropertyChanging()
                    _PackRegGUID = value
                    Me.SendPropertyChanged("PackRegGUID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Declared NOT NULL, and as an Integer it can never be Nothing; an unassigned record holds
        ''' 0.
        ''' </summary>
        <Column(Storage:="_CRMCustomerID", DbType:="Int NOT NULL")> _
        Public Property CRMCustomerID() As Integer
            Get
                Return _CRMCustomerID
            End Get
            Set(ByVal value As Integer)
                If _CRMCustomerID <> value Then
                    Me.SendPropertyChanging()
                    _CRMCustomerID = value
                    Me.SendPropertyChanged("CRMCustomerID")
                End If
            End Set
        End Property

#End Region

#Region " Infrastructure "
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        ''' <summary>
        ''' The reused empty-name arguments avoid an allocation per change but do not identify the
        ''' property.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the delegate field VB creates behind the event; it is
            ' Nothing until a handler subscribes.
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class

End Namespace
