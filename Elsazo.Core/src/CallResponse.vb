Imports System.Runtime.Serialization
Imports System.ServiceModel.Description
Imports System.ServiceModel.Dispatcher

''' <summary>
''' Only members marked DataMember are serialized. Description and AdditionalData start as empty
''' strings, not Nothing, when the parameterless constructor is used.
''' </summary>
<DataContract()> _
Public Class CallResponse(Of T)
    ''' <summary>
    ''' Describes the return
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember()> _
    Public Description As String = ""
    ''' <summary>
    ''' Simple value return
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember()> _
    Public Result As Boolean

    ''' <summary>
    ''' Status Code
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember()> _
    Public Status As Integer
    ''' <summary>
    ''' Text values returned
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember()> _
    Public AdditionalData As String = ""
    ''' <summary>
    ''' Class Object return
    ''' </summary>
    ''' <remarks></remarks>
    <DataMember()> _
    Public ResultObject As T
    ''' <summary>
    ''' Creates new instance of object
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Creates new instance of object with parameters populated
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal Result As Boolean, Optional ByVal Status As Integer = 0, Optional ByVal Description As String = "", Optional ByVal AdditionalData As String = "", Optional ByVal ResultObject As T = Nothing)
        ' Every field is taken from the arguments, so omitted ones become Status 0, empty
        ' strings and the default of T (Nothing for reference types).
        Me.Result = Result
        Me.Status = Status
        Me.Description = Description
        Me.AdditionalData = AdditionalData
        Me.ResultObject = ResultObject
    End Sub
End Class

''' <summary>
''' The same response without a result object.
''' </summary>
<DataContract()> _
Public Class CallResponse
    <DataMember()> _
    Public Description As String = ""
    <DataMember()> _
    Public Result As Boolean
    <DataMember()> _
    Public Status As Integer
    <DataMember()> _
    Public AdditionalData As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal Result As Boolean, Optional ByVal Status As Integer = 0, Optional ByVal Description As String = "", Optional ByVal AdditionalData As String = "")
        Me.Result = Result
        Me.Status = Status
        Me.Description = Description
        Me.AdditionalData = AdditionalData
    End Sub
End Class
