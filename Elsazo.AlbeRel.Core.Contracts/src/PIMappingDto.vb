''' <summary>
''' Holds one mapping record as plain auto-implemented properties with no logic, so values move in
''' and out only by assignment and nothing is checked or converted. Plain Integer and Boolean
''' members start at 0 and False on a new instance, so an unset value looks the same as one set to 0
''' or False. String members start as Nothing. Members declared Nullable(Of ...) can also hold
''' Nothing, which marks an unset value.
''' </summary>
Public Class PIMappingDto
#Region "Database specific properties here "
#Region "Empty Skeletal properties just for the Client "
    Public Property ID As Integer
    Public Property PINumber As String
    Public Property ProblemCode As String
    Public Property TrackingCode As String
    Public Property TrackingConditionCode As String
    Public Property CustomerView As Boolean
    Public Property MandatoryComment As String
    Public Property FinalStatus As Boolean
    Public Property DeliveryStatus As Boolean
    Public Property DiscrepancyStatus As Boolean
    Public Property CreateProblem As Boolean
    Public Property FocusTrackingCode As String
    Public Property FocusCommentSource As String
    Public Property FocusType As String
    Public Property TrackingCodeDescription As String
    ''' <summary>
    ''' These two stay Nothing until assigned, unlike plain Integer members such as
    ''' ProblemUpdateFrequency, which start at 0.
    ''' </summary>
    Public Property OwnerEntityType As Nullable(Of Integer)
    Public Property ProblemType As Nullable(Of Integer)

    Public Property TrackingConditionDesc As String

    Public Property ProblemCodeDescription As String
    Public Property ProblemCategory As String

    Public Property ProblemUpdateFrequency As Integer
    Public Property ProblemResolveTime As Integer
    Public Property ProblemsToClose As String
    Public Property CustomerDescription As String
    Public Property ProductGroups As String
    Public Property UpdateAWBsAnalysis As Boolean
    Public Property OutboundUpdate As Boolean
    Public Property InboundUpdate As Boolean
    Public Property GeneralUpdate As Boolean
    Public Property Category As String
    Public Property Active As Boolean
    Public Property ViewInInboundUserUpdates As Boolean
    Public Property ViewInReconciliation As Boolean
    Public Property DefaultProblemCode As String
    Public Property CategoryID As Integer
    Public Property MinimumDays As Integer
    Public Property CustomerViewComment1 As Boolean
    Public Property CustomerViewComment2 As Boolean
    ''' <summary>
    ''' The FRT flags are Nullable(Of Boolean), so each has three states (True, False, Nothing),
    ''' where CustomerView and its comment flags above have only two.
    ''' </summary>
    Public Property CustomerViewFRT As Nullable(Of Boolean)
    Public Property CustomerDescriptionFRT As String
    Public Property CustomerViewComment1FRT As Nullable(Of Boolean)
    Public Property CustomerViewComment2FRT As Nullable(Of Boolean)
    Public Property AvailableOn As String
    Public Property TrackingCodeExplanantion As String
    Public Property IntranetView As Boolean
    Public Property ReflectItemToHAWBHistory As Nullable(Of Boolean)
    ''' <summary>
    ''' Typed as Nullable(Of Byte), so it holds 0 to 255 or Nothing, not True or False like
    ''' ReflectItemToHAWBHistory.
    ''' </summary>
    Public Property ReflectItemToAWB As Nullable(Of Byte)
    Public Property Commentsdatatype As String
#Region "new culture ahends "

    Public Property ProductGroup As String
    Public Property ProductTypes As String
    Public Property TrackingCodeDescriptionExtended As String
    Public Property TrackingConditionDescExtended As String
    Public Property ProblemCodeDescriptionExtended As String
    ''' <summary>
    ''' This is a String while CustomerView is a Boolean, so copying one into the other needs an
    ''' explicit conversion.
    ''' </summary>
    Public Property CustomerViewExtended As String
    Public Property CustomerDescriptionExtended As String
    Public Property CustomerViewComment1Extended As String
    Public Property CustomerViewComment2Extended As String
    Public Property CultureExtended As String
    ''' <summary>
    ''' Unlike the plain Integer CategoryID, this can be Nothing.
    ''' </summary>
    Public Property CategoryIDExtended As Nullable(Of Integer)
#End Region
    Public Property Sequence As Nullable(Of Integer)
#End Region
#End Region
End Class
 
