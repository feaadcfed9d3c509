' Maps one row of the dbo.Countries table to a LINQ to SQL entity that a DataContext can load,
' track and write back. Each column property uses the same setter pattern. If the new value
' differs, the setter raises PropertyChanging, stores the value in its backing field, then raises
' PropertyChanged with the property's name, so a tracking context can snapshot the original row
' before the first edit. Loaded rows are filled through the Storage fields named in each Column
' attribute, so loading fires none of these events. Every column sets UpdateCheck.Never, so
' conflicts are detected only through the TS rowversion column.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel

Namespace Contracts

    ''' <summary>
    ''' The Table name binds this class to dbo.Countries, so a DataContext's GetTable(Of
    ''' CountryRecord) reads from and writes to that table.
    ''' </summary>
    <Table(Name:="dbo.Countries")>
    Public Class CountryRecord
        Implements INotifyPropertyChanging
        Implements INotifyPropertyChanged

        ''' <summary>
        ''' LINQ to SQL writes these backing fields directly when it loads rows, using each Column's
        ''' Storage string. Renaming a field therefore means renaming the matching Storage value
        ''' too.
        ''' </summary>
        Private _Coun_CountryCode As String
        Private _Coun_CountryName As String
        Private _Coun_CurrencyCode As String
        Private _Coun_PCMask As String
        Private _Coun_PCMask1 As String
        Private _Coun_PCMask2 As String
        Private _Coun_PCMask3 As String
        Private _Coun_PCMask4 As String
        Private _Coun_PCMask5 As String
        Private _Coun_PCMask6 As String
        Private _Coun_PCMask7 As String
        Private _Coun_StateRequired As Boolean
        Private _Coun_IntDialing As String
        Private _Coun_GeoZone As String
        Private _Coun_Notes As String
        Private _Coun_Restrictions As String
        Private _Coun_PACKAllowed As Boolean
        ''' <summary>
        ''' Holds the database-generated row version, kept as a LINQ to SQL Binary.
        ''' </summary>
        Private _TS As Binary
        Private _Coun_Aliases As String

#Region "Constructors"

        ''' <summary>
        ''' LINQ to SQL needs a public parameterless constructor to create instances from query
        ''' results. A new record starts with every string and TS as Nothing and both flags False
        ''' until values are assigned or the insert returns a version.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region
#Region "Properties"

        ''' <summary>
        ''' As the primary key, this value identifies the row in update and delete statements.
        ''' Char(2) is fixed width, so a one-character code comes back from the database padded with
        ''' a trailing space.
        ''' </summary>
        <Column( _
       Storage:="_Coun_CountryCode", _
       DbType:="Char(2) NOT NULL", _
       CanBeNull:=False, _
       IsPrimaryKey:=True, _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_CountryCode() As String
            Get
                Return Me._Coun_CountryCode
            End Get
            Set(ByVal value As String)
                ' The two-argument String.Equals is ordinal and case-sensitive and accepts Nothing
                ' on either side. A change in letter case therefore counts as a change, while
                ' assigning the same value again raises no events and leaves the entity
                ' unmodified.
                If (String.Equals(Me._Coun_CountryCode, value) = False) Then
                    ' Changing must fire before the field is overwritten so a tracking DataContext
                    ' can copy the original values first. Reversing the order would lose the old
                    ' value the context compares against when building the update.
                    Me.SendPropertyChanging()
                    Me._Coun_CountryCode = value
                    Me.SendPropertyChanged("Coun_CountryCode")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_CountryName", _
       DbType:="VarChar(50) NOT NULL", _
       CanBeNull:=False, _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_CountryName() As String
            Get
                Return Me._Coun_CountryName
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_CountryName, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_CountryName = value
                    Me.SendPropertyChanged("Coun_CountryName")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Fixed width Char(3), so a shorter code is stored and returned padded with spaces.
        ''' </summary>
        <Column( _
       Storage:="_Coun_CurrencyCode", _
       DbType:="Char(3) NOT NULL", _
       CanBeNull:=False, _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_CurrencyCode() As String
            Get
                Return Me._Coun_CurrencyCode
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_CurrencyCode, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_CurrencyCode = value
                    Me.SendPropertyChanged("Coun_CurrencyCode")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This is the first of eight nullable VarChar(10) columns, Coun_PCMask through
        ''' Coun_PCMask7, which share identical mapping and setter logic. Length is not checked
        ''' here, so an over-long value only fails when the database receives it at SubmitChanges.
        ''' </summary>
        <Column( _
       Storage:="_Coun_PCMask", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask() As String
            Get
                Return Me._Coun_PCMask
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask = value
                    Me.SendPropertyChanged("Coun_PCMask")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_PCMask1", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask1() As String
            Get
                Return Me._Coun_PCMask1
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask1, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask1 = value
                    Me.SendPropertyChanged("Coun_PCMask1")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_PCMask2", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask2() As String
            Get
                Return Me._Coun_PCMask2
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask2, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask2 = value
                    Me.SendPropertyChanged("Coun_PCMask2")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_PCMask3", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask3() As String
            Get
                Return Me._Coun_PCMask3
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask3, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask3 = value
                    Me.SendPropertyChanged("Coun_PCMask3")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_PCMask4", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask4() As String
            Get
                Return Me._Coun_PCMask4
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask4, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask4 = value
                    Me.SendPropertyChanged("Coun_PCMask4")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_PCMask5", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask5() As String
            Get
                Return Me._Coun_PCMask5
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask5, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask5 = value
                    Me.SendPropertyChanged("Coun_PCMask5")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_PCMask6", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask6() As String
            Get
                Return Me._Coun_PCMask6
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask6, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask6 = value
                    Me.SendPropertyChanged("Coun_PCMask6")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_PCMask7", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PCMask7() As String
            Get
                Return Me._Coun_PCMask7
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_PCMask7, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PCMask7 = value
                    Me.SendPropertyChanged("Coun_PCMask7")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Bit NOT NULL maps to a non-nullable Boolean, so a new record submits False unless this
        ''' is set.
        ''' </summary>
        <Column( _
       Storage:="_Coun_StateRequired", _
       DbType:="Bit NOT NULL", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_StateRequired() As Boolean
            Get
                Return Me._Coun_StateRequired
            End Get
            Set(ByVal value As Boolean)
                ' Booleans compare by value, so assigning the current value raises neither event
                ' and does not mark the entity changed.
                If ((Me._Coun_StateRequired = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_StateRequired = value
                    Me.SendPropertyChanged("Coun_StateRequired")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Stored as text up to 10 characters rather than a number, so any leading characters or
        ''' zeros are kept as given.
        ''' </summary>
        <Column( _
       Storage:="_Coun_IntDialing", _
       DbType:="VarChar(10)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_IntDialing() As String
            Get
                Return Me._Coun_IntDialing
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_IntDialing, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_IntDialing = value
                    Me.SendPropertyChanged("Coun_IntDialing")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_GeoZone", _
       DbType:="VarChar(4)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_GeoZone() As String
            Get
                Return Me._Coun_GeoZone
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_GeoZone, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_GeoZone = value
                    Me.SendPropertyChanged("Coun_GeoZone")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Notes and Restrictions are NVarChar and keep any Unicode text. The VarChar columns, such
        ''' as the name and aliases, are limited to the database's code page.
        ''' </summary>
        <Column( _
       Storage:="_Coun_Notes", _
       DbType:="NVarChar(128)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_Notes() As String
            Get
                Return Me._Coun_Notes
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_Notes, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_Notes = value
                    Me.SendPropertyChanged("Coun_Notes")
                End If
            End Set
        End Property

        <Column( _
       Storage:="_Coun_Restrictions", _
       DbType:="NVarChar(128)", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_Restrictions() As String
            Get
                Return Me._Coun_Restrictions
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_Restrictions, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_Restrictions = value
                    Me.SendPropertyChanged("Coun_Restrictions")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Same non-nullable Bit mapping as Coun_StateRequired, so it defaults to False on new
        ''' records.
        ''' </summary>
        <Column( _
       Storage:="_Coun_PACKAllowed", _
       DbType:="Bit NOT NULL", _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_PACKAllowed() As Boolean
            Get
                Return Me._Coun_PACKAllowed
            End Get
            Set(ByVal value As Boolean)
                If ((Me._Coun_PACKAllowed = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_PACKAllowed = value
                    Me.SendPropertyChanged("Coun_PACKAllowed")
                End If
            End Set
        End Property

        ''' <summary>
        ''' IsVersion makes this rowversion the concurrency token, so updates and deletes include
        ''' its old value in the WHERE clause. If another writer changed the row in the meantime, no
        ''' row matches and SubmitChanges raises a ChangeConflictException. IsDbGenerated keeps the
        ''' client from sending a value, and AutoSync.Always re-reads it after each insert and
        ''' update so the next submit compares against the fresh version.
        ''' </summary>
        <Column( _
       Storage:="_TS", _
       AutoSync:=AutoSync.Always, _
       DbType:="rowversion", _
       IsDbGenerated:=True, _
       IsVersion:=True, _
       UpdateCheck:=UpdateCheck.Never)> _
        Public Property TS() As Binary
            Get
                Return Me._TS
            End Get
            Set(ByVal value As Binary)
                ' Object.Equals handles Nothing on either side before deferring to the instance
                ' comparison. A record with no version yet can therefore be compared without a
                ' separate null check.
                If (Object.Equals(Me._TS, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._TS = value
                    Me.SendPropertyChanged("TS")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Nullable VarChar(255), the widest non-Unicode text column on this record.
        ''' </summary>
        <Column( _
    Storage:="_Coun_Aliases", _
    DbType:="VarChar(255)", _
    UpdateCheck:=UpdateCheck.Never)> _
        Public Property Coun_Aliases() As String
            Get
                Return Me._Coun_Aliases
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Coun_Aliases, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Coun_Aliases = value
                    Me.SendPropertyChanged("Coun_Aliases")
                End If
            End Set
        End Property

#End Region
#Region "INotifyPropertyChanging, INotifyPropertyChanged"

        ''' <summary>
        ''' Raised with an empty property name just before any mapped property changes. LINQ to
        ''' SQL's change tracker subscribes to this to copy the original values.
        ''' </summary>
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        ''' <summary>
        ''' Raised after a mapped property changes, carrying that property's exact name, for change
        ''' tracking and data binding.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' One shared args instance with an empty property name is reused for every
        ''' PropertyChanging raise. Listeners only learn that some change is coming, not which one,
        ''' and no allocation is made per set.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        ''' <summary>
        ''' Overridable so a derived entity can add work before each change. Every setter calls it
        ''' only after confirming that the value actually differs.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()

            If Not (PropertyChangingEvent Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' Builds a new PropertyChangedEventArgs only when a handler is attached, so unobserved
        ''' entities allocate nothing on set. The name passed must match the property name exactly
        ''' for bound controls to refresh the right value.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])

            If Not (PropertyChangedEvent Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

#End Region

    End Class

End Namespace
