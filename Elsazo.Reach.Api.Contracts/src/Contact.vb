' Carries one contact's personal details, role flags and audit fields as a data contract. Its
' addresses are nested as ContactAddress items, so a single message can hold a contact and all its
' addresses.
Imports System.ServiceModel
Imports System.Runtime.Serialization

''' <summary>
''' Describes the structure of the Contact object
''' </summary>
<DataContract(NameSpace:=Constants.NOUNS.NS_ELSAZO_REACH_8_v1_0)>
<Serializable()>
Public Class Contact

    ''' <summary>
    ''' The empty constructor leaves Addresses as Nothing, so callers must assign a collection
    ''' before adding to it.
    ''' </summary>
    Public Sub New()

    End Sub

    <DataMember()>
    Public Property ContactID As Integer

    <DataMember()>
    Public Property Salutation As String

    <DataMember()>
    Public Property FirstName As String

    <DataMember()>
    Public Property LastName As String

    <DataMember()>
    Public Property Gender As String

    <DataMember()>
    Public Property Title As String

    <DataMember()>
    Public Property TitleCode As String

    <DataMember()>
    Public Property Department As String

    ''' <summary>
    ''' These Boolean flags default to False, so a flag missing from incoming data reads as not set.
    ''' </summary>
    <DataMember()>
    Public Property DayToDayContact As Boolean

    <DataMember()>
    Public Property DecisionMakerContact As Boolean

    <DataMember()>
    Public Property BillingContact As Boolean

    <DataMember()>
    Public Property MailRestriction As Boolean

    <DataMember()>
    Public Property EmailAddress As String

    <DataMember()>
    Public Property FaxNumber As String

    <DataMember()>
    Public Property Privileged As Boolean

    <DataMember()>
    Public Property AgeGroup As String

    ''' <summary>
    ''' These dates are nullable and stay Nothing when unknown, unlike ModifiedDate and TS, which
    ''' default to DateTime.MinValue.
    ''' </summary>
    <DataMember()>
    Public Property BirthDate As Nullable(Of DateTime)

    <DataMember()>
    Public Property LastVisitDate As Nullable(Of DateTime)

    <DataMember()>
    Public Property NextVisitDate As Nullable(Of DateTime)

    <DataMember()>
    Public Property Deleted As Boolean

    <DataMember()>
    Public Property ModifiedBy As String

    <DataMember()>
    Public Property ModifiedDate As DateTime

    <DataMember()>
    Public Property CreatedBy As String

    <DataMember()>
    Public Property TS As DateTime

    <DataMember()>
    Public Property Position As String

    ''' <summary>
    ''' Overridable lets a derived type supply its own accessor for the nested address collection.
    ''' </summary>
    <DataMember()>
    Public Overridable Property Addresses As ICollection(Of ContactAddress)

End Class
