' Maps rows of the dbo.DotCom_Settings table to objects through LINQ to SQL attribute mapping,
' with one property per column. Each property wraps a private field named in its Storage setting,
' so the mapper reads and writes that field directly when it loads or saves a row, while
' application code goes through the property. Setters write only when the new value differs from
' the stored one, and no change event is raised either way. Columns marked NOT NULL are the ones
' with non-nullable defaults, or with CanBeNull False for strings.
Imports System.Data.Linq.Mapping


Namespace Contracts
<Table(Name:="dbo.DotCom_Settings")> _
    Public Class DotCom_Setting

    ''' <summary>
    ''' LINQ to SQL builds an object through this parameterless constructor before filling its
    ''' fields from a row. It sets nothing, so every field keeps its declared initial value until a
    ''' row or a caller overwrites it.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, so a new instance reports SettingType 0 until it is
    ''' set or loaded.
    ''' </summary>
    Private _SettingType As Integer = Nothing

    <Column(Storage:="_SettingType", DbType:="Int NOT NULL")>
    Public Property SettingType() As Int32
        Get
            Return Me._SettingType
        End Get
        Set(ByVal value As Int32)
            ' The comparison only decides whether the write happens. An equal value leaves the
            ' field untouched, and since no notification is raised, the outcome matches a plain
            ' assignment.
            If ((Me._SettingType = value) = False) Then
                Me._SettingType = value

            End If
        End Set
    End Property

    Private _SettingKey As String = Nothing

    <Column(Storage:="_SettingKey", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)>
    Public Property SettingKey() As String
        Get
            Return Me._SettingKey
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and case-sensitively, and it accepts
            ' Nothing on either side. Nothing against Nothing counts as equal and skips the write,
            ' while "ab" against "AB" counts as different and is written.
            If (String.Equals(Me._SettingKey, value) = False) Then

                Me._SettingKey = value

            End If
        End Set
    End Property

    Private _SettingID As Integer = Nothing

    <Column(Storage:="_SettingID", DbType:="Int NOT NULL")>
    Public Property SettingID() As Int32
        Get
            Return Me._SettingID
        End Get
        Set(ByVal value As Int32)
            If ((Me._SettingID = value) = False) Then

                Me._SettingID = value

            End If
        End Set
    End Property

    Private _Name As String = Nothing

    <Column(Storage:="_Name", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False)>
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Name, value) = False) Then

                Me._Name = value

            End If
        End Set
    End Property

    Private _Description As String = Nothing

    ''' <summary>
    ''' Unlike Name, this column has no NOT NULL in its DbType and no CanBeNull False, so a Nothing
    ''' description maps to a database NULL.
    ''' </summary>
    <Column(Storage:="_Description", DbType:="NVarChar(255)")>
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Description, value) = False) Then

                Me._Description = value

            End If
        End Set
    End Property

    Private _Value1 As String = Nothing

    <Column(Storage:="_Value1", DbType:="NVarChar(255)")>
    Public Property Value1() As String
        Get
            Return Me._Value1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Value1, value) = False) Then

                Me._Value1 = value

            End If
        End Set
    End Property

    Private _Value2 As String = Nothing

    <Column(Storage:="_Value2", DbType:="NVarChar(255)")>
    Public Property Value2() As String
        Get
            Return Me._Value2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Value2, value) = False) Then

                Me._Value2 = value

            End If
        End Set
    End Property

    Private _Value3 As String = Nothing

    <Column(Storage:="_Value3", DbType:="NVarChar(255)")>
    Public Property Value3() As String
        Get
            Return Me._Value3
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Value3, value) = False) Then

                Me._Value3 = value

            End If
        End Set
    End Property

    Private _CreatedBy As String = Nothing

    <Column(Storage:="_CreatedBy", DbType:="VarChar(50)")>
    Public Property CreatedBy() As String
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CreatedBy, value) = False) Then

                Me._CreatedBy = value

            End If
        End Set
    End Property

    Private _ModifiedDate As System.Nullable(Of Date) = Nothing

    <Column(Storage:="_ModifiedDate", DbType:="DateTime")>
    Public Property ModifiedDate() As System.Nullable(Of Date)
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            ' Nullable Equals treats an unset field and an unset value as equal, so Nothing over
            ' Nothing is skipped. An unset field compared with a real date is unequal, so the date
            ' is written.
            If (Me._ModifiedDate.Equals(value) = False) Then

                Me._ModifiedDate = value

            End If
        End Set
    End Property

    Private _TS As System.Nullable(Of Date) = Nothing

    <Column(Storage:="_TS", DbType:="DateTime")>
    Public Property TS() As System.Nullable(Of Date)
        Get
            Return Me._TS
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            If (Me._TS.Equals(value) = False) Then

                Me._TS = value

            End If
        End Set
    End Property


End Class
End Namespace
