' Maps rows of the dbo.QuadetroGo_OnboardingDetails table to objects through LINQ to SQL
' attributes, with one property per column. Each property wraps a private field that its Storage
' setting lets the mapper fill directly, while callers go through setters that write only when the
' value changes. No constructor is declared, so the mapper uses the implicit parameterless one,
' and fields start at their type defaults rather than explicit initial values. The lengths and NOT
' NULL declarations in each DbType are not checked here, so any value passes a setter and only the
' database can reject it.
Imports System.Data.Linq.Mapping


Namespace Contracts
<Table(Name:="dbo.QuadetroGo_OnboardingDetails")>
Public Class PreferredRateOnboardingRecord

    ''' <summary>
    ''' With no initializer this starts as Guid.Empty. Guid equality with = compares the full value,
    ''' so only a different identifier is written.
    ''' </summary>
    Private _UserRegistrationID As Guid

    <Column(Storage:="_UserRegistrationID", DbType:="UniqueIdentifier NOT NULL")>
    Public Property UserRegistrationID() As Guid
        Get
            Return Me._UserRegistrationID
        End Get
        Set(ByVal value As Guid)
            If ((Me._UserRegistrationID = value) = False) Then
                Me._UserRegistrationID = value

            End If
        End Set
    End Property

    Private _EmailAddress As String

    ''' <summary>
    ''' VarChar is a non-Unicode column type, so characters outside the column's code page may not
    ''' survive a round trip. NVarChar columns such as FirstName do not have that limit.
    ''' </summary>
    <Column(Storage:="_EmailAddress", DbType:="VarChar(100) NOT NULL", CanBeNull:=False)>
    Public Property EmailAddress() As String
        Get
            Return Me._EmailAddress
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._EmailAddress, value) = False) Then

                Me._EmailAddress = value

            End If
        End Set
    End Property

    Private _Title As String

    ''' <summary>
    ''' The setter does not enforce the length of 5. A six-character title is stored in the field as
    ''' given and fails only when written to the column.
    ''' </summary>
    <Column(Storage:="_Title", DbType:="VarChar(5) NOT NULL", CanBeNull:=False)>
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Title, value) = False) Then

                Me._Title = value

            End If
        End Set
    End Property

    Private _FirstName As String

    <Column(Storage:="_FirstName", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False)>
    Public Property FirstName() As String
        Get
            Return Me._FirstName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._FirstName, value) = False) Then

                Me._FirstName = value

            End If
        End Set
    End Property

    Private _LastName As String

    ''' <summary>
    ''' LastName allows 50 characters while FirstName allows 255. A value that fits one name column
    ''' may not fit the other.
    ''' </summary>
    <Column(Storage:="_LastName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)>
    Public Property LastName() As String
        Get
            Return Me._LastName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._LastName, value) = False) Then

                Me._LastName = value

            End If
        End Set
    End Property

    Private _BusinessName As String

    <Column(Storage:="_BusinessName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False)>
    Public Property BusinessName() As String
        Get
            Return Me._BusinessName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BusinessName, value) = False) Then

                Me._BusinessName = value

            End If
        End Set
    End Property

    Private _MobileNumber As String

    <Column(Storage:="_MobileNumber", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)>
    Public Property MobileNumber() As String
        Get
            Return Me._MobileNumber
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MobileNumber, value) = False) Then

                Me._MobileNumber = value

            End If
        End Set
    End Property

    Private _IDorRegNumber As String

    <Column(Storage:="_IDorRegNumber", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)>
    Public Property IDorRegNumber() As String
        Get
            Return Me._IDorRegNumber
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._IDorRegNumber, value) = False) Then

                Me._IDorRegNumber = value

            End If
        End Set
    End Property

    Private _DocumentPath As String

    <Column(Storage:="_DocumentPath", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)>
    Public Property DocumentPath() As String
        Get
            Return Me._DocumentPath
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DocumentPath, value) = False) Then

                Me._DocumentPath = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0. No range check is applied, so negative counts are accepted by the setter.
    ''' </summary>
    Private _ShipmentsPerMonth As Integer

    <Column(Storage:="_ShipmentsPerMonth", DbType:="Int NOT NULL")>
    Public Property ShipmentsPerMonth() As Int32
        Get
            Return Me._ShipmentsPerMonth
        End Get
        Set(ByVal value As Int32)
            If ((Me._ShipmentsPerMonth = value) = False) Then

                Me._ShipmentsPerMonth = value

            End If
        End Set
    End Property

    Private _TierName As String

    <Column(Storage:="_TierName", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)>
    Public Property TierName() As String
        Get
            Return Me._TierName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._TierName, value) = False) Then

                Me._TierName = value

            End If
        End Set
    End Property

    Private _TierId As Integer

    <Column(Storage:="_TierId", DbType:="Int NOT NULL")>
    Public Property TierId() As Int32
        Get
            Return Me._TierId
        End Get
        Set(ByVal value As Int32)
            If ((Me._TierId = value) = False) Then

                Me._TierId = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False, so a new instance is inactive until set or loaded. The Bit column stores
    ''' True as 1 and False as 0.
    ''' </summary>
    Private _Active As Boolean

    <Column(Storage:="_Active", DbType:="Bit NOT NULL")>
    Public Property Active() As Boolean
        Get
            Return Me._Active
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Active = value) = False) Then

                Me._Active = value

            End If
        End Set
    End Property

    ''' <summary>
    ''' An unset Date is Date.MinValue, which is earlier than the lowest value a SQL Server DateTime
    ''' column accepts. Because the column is also NOT NULL, TS must be assigned before a row is
    ''' written.
    ''' </summary>
    Private _TS As Date

    <Column(Storage:="_TS", DbType:="DateTime NOT NULL")>
    Public Property TS() As Date
        Get
            Return Me._TS
        End Get
        Set(ByVal value As Date)
            ' Visual Basic evaluates chained = left to right, so this reads as (Me._TS = value) =
            ' False, the same test as the other setters. Date equality compares ticks only, so two
            ' values that differ only in Kind count as equal and skip the write.
            If (Me._TS = value = False) Then

                Me._TS = value

            End If
        End Set
    End Property

    Private _City As String

    <Column(Storage:="_City", DbType:="NVarChar(20) NOT NULL", CanBeNull:=False)>
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._City, value) = False) Then

                Me._City = value

            End If
        End Set
    End Property

    Private _Address As String

    <Column(Storage:="_Address", DbType:="NVarChar(250) NOT NULL", CanBeNull:=False)>
    Public Property Address() As String
        Get
            Return Me._Address
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Address, value) = False) Then

                Me._Address = value

            End If
        End Set
    End Property

    Private _CountryCode As String

    ''' <summary>
    ''' The column holds at most two non-Unicode characters. The setter neither trims nor checks the
    ''' value, so "GBR" reaches the field unchanged and is rejected only when written.
    ''' </summary>
    <Column(Storage:="_CountryCode", DbType:="VarChar(2) NOT NULL", CanBeNull:=False)>
    Public Property CountryCode() As String
        Get
            Return Me._CountryCode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CountryCode, value) = False) Then

                Me._CountryCode = value

            End If
        End Set
    End Property

End Class
End Namespace
