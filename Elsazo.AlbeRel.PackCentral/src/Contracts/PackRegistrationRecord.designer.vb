Option Strict On
Option Explicit On


Namespace Contracts
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Pack_Registrations")> _
    Public Class PackRegistrationRecord
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Private _Regs_PackRegGUID As System.Guid

        Private _Regs_CreatedDate As Date

        Private _Regs_LastActivity As System.Nullable(Of Date)

        Private _Regs_Enabled As Boolean

        Private _Regs_CRMCustID As Integer

        Private _Regs_SourceID As Integer

        Private _Regs_EmailAddress As String

        Private __NoOfRegistrations As System.Nullable(Of Integer)

        Private __LastActivity As System.Nullable(Of Integer)

        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Regs_PackRegGUID", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=True)> _
        Public Property Regs_PackRegGUID() As System.Guid
            Get
                Return Me._Regs_PackRegGUID
            End Get
            Set(ByVal value As System.Guid)
                If ((Me._Regs_PackRegGUID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._Regs_PackRegGUID = value
                    Me.SendPropertyChanged("Regs_PackRegGUID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Regs_CreatedDate", DbType:="DateTime NOT NULL")> _
        Public Property Regs_CreatedDate() As Date
            Get
                Return Me._Regs_CreatedDate
            End Get
            Set(ByVal value As Date)
                If (Me._Regs_CreatedDate <> value) Then
                    Me.SendPropertyChanging()
                    Me._Regs_CreatedDate = value
                    Me.SendPropertyChanged("Regs_CreatedDate")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Regs_LastActivity", DbType:="DateTime")> _
        Public Property Regs_LastActivity() As System.Nullable(Of Date)
            Get
                Return Me._Regs_LastActivity
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                If (Me._Regs_LastActivity.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Regs_LastActivity = value
                    Me.SendPropertyChanged("Regs_LastActivity")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Regs_Enabled", DbType:="Bit NOT NULL")> _
        Public Property Regs_Enabled() As Boolean
            Get
                Return Me._Regs_Enabled
            End Get
            Set(ByVal value As Boolean)
                If (Me._Regs_Enabled <> value) Then
                    Me.SendPropertyChanging()
                    Me._Regs_Enabled = value
                    Me.SendPropertyChanged("Regs_Enabled")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Regs_CRMCustID", DbType:="Int NOT NULL")> _
        Public Property Regs_CRMCustID() As Integer
            Get
                Return Me._Regs_CRMCustID
            End Get
            Set(ByVal value As Integer)
                If (Me._Regs_CRMCustID <> value) Then
                    Me.SendPropertyChanging()
                    Me._Regs_CRMCustID = value
                    Me.SendPropertyChanged("Regs_CRMCustID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Regs_SourceID", DbType:="Int NOT NULL")> _
        Public Property Regs_SourceID() As Integer
            Get
                Return Me._Regs_SourceID
            End Get
            Set(ByVal value As Integer)
                If (Me._Regs_SourceID <> value) Then
                    Me.SendPropertyChanging()
                    Me._Regs_SourceID = value
                    Me.SendPropertyChanged("Regs_SourceID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Regs_EmailAddress", DbType:="VarChar(255)")> _
        Public Property Regs_EmailAddress() As String
            Get
                Return Me._Regs_EmailAddress
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Regs_EmailAddress, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Regs_EmailAddress = value
                    Me.SendPropertyChanged("Regs_EmailAddress")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[_NoOfRegistrations]", Storage:="__NoOfRegistrations", DbType:="Int")> _
        Public Property _NoOfRegistrations() As System.Nullable(Of Integer)
            Get
                Return Me.__NoOfRegistrations
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (Me.__NoOfRegistrations.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.__NoOfRegistrations = value
                    Me.SendPropertyChanged("_NoOfRegistrations")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[_LastActivity]", Storage:="__LastActivity", DbType:="Int")> _
        Public Property _LastActivity() As System.Nullable(Of Integer)
            Get
                Return Me.__LastActivity
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                If (Me.__LastActivity.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me.__LastActivity = value
                    Me.SendPropertyChanged("_LastActivity")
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
