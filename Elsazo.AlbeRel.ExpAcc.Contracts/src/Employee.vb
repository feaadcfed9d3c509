' Holds one employee's names, contact numbers, organisation links and audit stamps as a data
' contract with no behaviour. DataContractSerializer writes only members marked DataMember, so
' GUID and ADObjectGUID stay out of the serialized form while every other property crosses it.
Imports System.Runtime.Serialization

<DataContract()>
Public Class Employee

    <DataMember()>
    Public Property ID As Integer

    ''' <summary>
    ''' No DataMember here, so this value does not travel with a serialized Employee, and a receiver
    ''' must set it itself.
    ''' </summary>
    Public Property GUID() As Guid


    <DataMember()>
    Public Property FirstName As String

    <DataMember()>
    Public Property LastName As String

    <DataMember()>
    Public Property MiddleName As String

    <DataMember()>
    Public Property DisplayName As String

    ''' <summary>
    ''' The empty parentheses are a parameter list, not an array, so this holds one String.
    ''' </summary>
    <DataMember()>
    Public Property Categories() As String

    <DataMember()>
    Public Property Country As String

    <DataMember()>
    Public Property City As String

    <DataMember()>
    Public Property Address As String

    <DataMember()>
    Public Property Phone As String

    <DataMember()>
    Public Property Phone2 As String

    <DataMember()>
    Public Property Fax As String

    <DataMember()>
    Public Property MobilePhone As String

    <DataMember()>
    Public Property HomePhone As String

    <DataMember()>
    Public Property OfficeTelExt As String

    <DataMember()>
    Public Property TitleExtra As String

    <DataMember()>
    Public Property DepartmentExtra As String

    <DataMember()>
    Public Property Entity As String

    <DataMember()>
    Public Property AccessCode As String

    <DataMember()>
    Public Property UserID As String

    <DataMember()>
    Public Property Email As String

    <DataMember()>
    Public Property Email2 As String

    <DataMember()>
    Public Property News_Sections As String

    ''' <summary>
    ''' Also unmarked and so not serialized; the attribute on the next line belongs to ModifiedBy.
    ''' </summary>
    Public Property ADObjectGUID As String
    <DataMember()>
    Public Property ModifiedBy As String

    <DataMember()>
    Public Property TeamID As Integer

    <DataMember()>
    Public Property Manager As Integer

    <DataMember()>
    Public Property Branch As Integer

    <DataMember()>
    Public Property RemoteAccess As Boolean

    <DataMember()>
    Public Property EmploymentStatus As Integer

    <DataMember()>
    Public Property TS As DateTime

    ''' <summary>
    ''' Unlike the non-nullable TS, this can be Nothing.
    ''' </summary>
    <DataMember()>
    Public Property LastModified() As Nullable(Of DateTime)

End Class
