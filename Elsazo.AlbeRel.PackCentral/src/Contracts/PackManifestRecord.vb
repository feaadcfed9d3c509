' Maps one row of dbo.Pack_Manifests for LINQ to SQL. Each setter ignores unchanged values.
' Otherwise it raises PropertyChanging, writes the backing field, then raises PropertyChanged with
' the property name. That order lets a change tracker capture the original state before the write
' and learn afterwards which column changed. When rows are loaded, the mapping writes the Storage
' fields directly, so no events fire then.
Imports System.ComponentModel
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports System.Data.Linq.Mapping

Namespace Contracts

    <Table(Name:="dbo.Pack_Manifests")> Public Class PackManifestRecord
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region " Private Fields "

        Private _Manifest_ID As Integer
        Private _Local_ManifestID As Nullable(Of Integer)
        Private _Manifest_Reference As String
        Private _Manifest_Date As Nullable(Of DateTime)
        Private _TS As DateTime

#End Region

#Region " Properties "

        ''' <summary>
        ''' The primary key is not marked IsDbGenerated, so the caller must assign it before
        ''' inserting.
        ''' </summary>
        <Column(Storage:="_Manifest_ID", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
        Public Property Manifest_ID() As Integer
            Get
                Return _Manifest_ID
            End Get
            Set(ByVal value As Integer)
                If _Manifest_ID <> value Then
                    Me.SendPropertyChanging()
                    _Manifest_ID = value
                    Me.SendPropertyChanged("Manifest_ID")
                End If
            End Set
        End Property

        <Column(Storage:="_Local_ManifestID", DbType:="Int")> _
        Public Property Local_ManifestID() As Nullable(Of Integer)
            Get
                Return _Local_ManifestID
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Nullable Equals treats two empty values as equal and an empty value versus a
                ' number as different, so Nothing to Nothing raises no events while Nothing to 5
                ' raises both.
                If Not (_Local_ManifestID.Equals(value)) Then
                    Me.SendPropertyChanging()
                    _Local_ManifestID = value
                    Me.SendPropertyChanged("Local_ManifestID")
                End If
            End Set
        End Property

        <Column(Storage:="_Manifest_Reference", DbType:="VarChar(25)")> _
        Public Property Manifest_Reference() As String
            Get
                Return _Manifest_Reference
            End Get
            Set(ByVal value As String)
                ' The shared String.Equals accepts Nothing on either side and compares ordinally,
                ' so a case-only change such as "abc" to "ABC" still counts as a change; the
                ' 25-character limit is not checked here.
                If Not String.Equals(_Manifest_Reference, value) Then
                    Me.SendPropertyChanging()
                    _Manifest_Reference = value
                    Me.SendPropertyChanged("Manifest_Reference")
                End If
            End Set
        End Property

        ''' <summary>
        ''' SmallDateTime keeps only whole minutes and a narrower range than DateTime, so seconds
        ''' set here do not survive a round trip to the database.
        ''' </summary>
        <Column(Storage:="_Manifest_Date", DbType:="SmallDateTime")> _
        Public Property Manifest_Date() As Nullable(Of DateTime)
            Get
                Return _Manifest_Date
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                If Not (_Manifest_Date.Equals(value)) Then
                    Me.SendPropertyChanging()
                    _Manifest_Date = value
                    Me.SendPropertyChanged("Manifest_Date")
                End If
            End Set
        End Property

        <Column(Storage:="_TS", DbType:="SmallDateTime NOT NULL")> _
        Public Property TS() As DateTime
            Get
                Return _TS
            End Get
            Set(ByVal value As DateTime)
                ' Compare looks only at ticks, so changing Kind alone does not count as a change.
                If DateTime.Compare(_TS, value) <> 0 Then
                    Me.SendPropertyChanging()
                    _TS = value
                    Me.SendPropertyChanged("TS")
                End If
            End Set
        End Property

#End Region

#Region " Infrastructure "
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        ''' <summary>
        ''' One shared instance with an empty name serves every changing notification, so handlers
        ''' learn which object is changing but not which property.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' Unlike the changing event, each call builds fresh arguments that carry the property
        ''' name.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
#End Region

    End Class

End Namespace
