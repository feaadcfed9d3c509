''' <summary>
''' Holds one interchange log entry as a plain set of read-write properties, each backed by its own
''' private field with no checks, so the record only carries values between whatever fills it and
''' whatever reads it. It is marked Serializable, so binary serialization copies the private fields,
''' and renaming one changes the stored form.
''' </summary>
<Serializable()> _
Public Class WelranoInterchangeLogRecord
#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at its default: numeric fields 0, string fields Nothing, and TS the
    ''' default Date value, so a caller must set each property it needs.
    ''' </summary>
    Public Sub New()

    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The setter stores any Integer as given, including 0 and negatives; nothing here checks
    ''' uniqueness.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            Me._ID = value
        End Set
    End Property
    Private _ID As Integer

    Public Property Entity() As Integer
        Get
            Return Me._Entity
        End Get
        Set(ByVal value As Integer)
            Me._Entity = value
        End Set
    End Property
    Private _Entity As Integer

    Public Property SubscriberID() As Integer
        Get
            Return Me._SubscriberID
        End Get
        Set(ByVal value As Integer)
            Me._SubscriberID = value
        End Set
    End Property
    Private _SubscriberID As Integer

    ''' <summary>
    ''' This and the next two Short properties accept only -32768 to 32767; a larger Integer passed
    ''' in overflows on conversion.
    ''' </summary>
    Public Property DocumentHandler() As Short
        Get
            Return Me._DocumentHandler
        End Get
        Set(ByVal value As Short)
            Me._DocumentHandler = value
        End Set
    End Property
    Private _DocumentHandler As Short

    Public Property DocumentType() As Short
        Get
            Return Me._DocumentType
        End Get
        Set(ByVal value As Short)
            Me._DocumentType = value
        End Set
    End Property
    Private _DocumentType As Short

    Public Property MapClass() As Short
        Get
            Return Me._MapClass
        End Get
        Set(ByVal value As Short)
            Me._MapClass = value
        End Set
    End Property
    Private _MapClass As Short

    ''' <summary>
    ''' String properties may hold Nothing or an empty string; neither is replaced.
    ''' </summary>
    Public Property UserID() As String
        Get
            Return Me._UserID
        End Get
        Set(ByVal value As String)
            Me._UserID = value
        End Set
    End Property
    Private _UserID As String

    Public Property Machine() As String
        Get
            Return Me._Machine
        End Get
        Set(ByVal value As String)
            Me._Machine = value
        End Set
    End Property
    Private _Machine As String

    ''' <summary>
    ''' The five Reference properties are separate slots, each stored as given with no length or
    ''' content rule.
    ''' </summary>
    Public Property Reference1() As String
        Get
            Return Me._Reference1
        End Get
        Set(ByVal value As String)
            Me._Reference1 = value
        End Set
    End Property
    Private _Reference1 As String

    Public Property Reference2() As String
        Get
            Return Me._Reference2
        End Get
        Set(ByVal value As String)
            Me._Reference2 = value
        End Set
    End Property
    Private _Reference2 As String

    Public Property Reference3() As String
        Get
            Return Me._Reference3
        End Get
        Set(ByVal value As String)
            Me._Reference3 = value
        End Set
    End Property
    Private _Reference3 As String

    Public Property Reference4() As String
        Get
            Return Me._Reference4
        End Get
        Set(ByVal value As String)
            Me._Reference4 = value
        End Set
    End Property
    Private _Reference4 As String

    Public Property Reference5() As String
        Get
            Return Me._Reference5
        End Get
        Set(ByVal value As String)
            Me._Reference5 = value
        End Set
    End Property
    Private _Reference5 As String

    ''' <summary>
    ''' A Byte holds only 0 to 255, so a channel value outside that range fails when converted to
    ''' Byte.
    ''' </summary>
    Public Property Channel() As Byte
        Get
            Return Me._Channel
        End Get
        Set(ByVal value As Byte)
            Me._Channel = value
        End Set
    End Property
    Private _Channel As Byte

    Public Property InputFileName() As String
        Get
            Return Me._InputFileName
        End Get
        Set(ByVal value As String)
            Me._InputFileName = value
        End Set
    End Property
    Private _InputFileName As String

    ''' <summary>
    ''' TS stores a Date with whatever kind it arrives with; no conversion to local or universal
    ''' time happens here.
    ''' </summary>
    Public Property TS() As Date
        Get
            Return Me._TS
        End Get
        Set(ByVal value As Date)
            Me._TS = value
        End Set
    End Property
    Private _TS As Date

    ''' <summary>
    ''' Sizes are Integer, so each caps at Integer.MaxValue; no unit or relation between input and
    ''' output size is enforced here.
    ''' </summary>
    Public Property InputDocumentSize As Integer
        Get
            Return Me._InputDocumentSize
        End Get
        Set(ByVal value As Integer)
            Me._InputDocumentSize = value
        End Set
    End Property
    Private _InputDocumentSize As Integer

    Public Property OutputDocumentSize As Integer
        Get
            Return Me._OutputDocumentSize
        End Get
        Set(ByVal value As Integer)
            Me._OutputDocumentSize = value
        End Set
    End Property
    Private _OutputDocumentSize As Integer

#End Region

End Class
