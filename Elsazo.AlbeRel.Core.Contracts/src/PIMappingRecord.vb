' Holds one mapping record as public auto-implemented properties with no behavior of their own, so
' callers set and read each value directly and in any order. The Nullable properties can hold
' Nothing as well as a value. The plain Boolean and Int32 properties cannot, so an unset one reads
' as False or 0.
Imports System.ServiceModel
Imports Elsazo.Core.Contracts

Public Class PIMappingRecord

    ''' <summary>
    ''' ID is a non-nullable Integer, so a newly created record reports 0 until it is assigned.
    ''' </summary>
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
    ''' OwnerEntityType and ProblemType are nullable, so an absent value stays Nothing instead of
    ''' becoming 0.
    ''' </summary>
    Public Property OwnerEntityType As Nullable(Of Int32)
    Public Property ProblemType As Nullable(Of Int32)
    Public Property TrackingConditionDesc As String
    Public Property ProblemCodeDescription As String
    Public Property ProblemCategory As String
    ''' <summary>
    ''' ProblemUpdateFrequency and ProblemResolveTime cannot be Nothing, so code that reads them
    ''' cannot tell an unset value from an explicit 0.
    ''' </summary>
    Public Property ProblemUpdateFrequency As Int32
    Public Property ProblemResolveTime As Int32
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
    Public Property CategoryID As Int32

    ''' <summary>
    ''' MinimumDays likewise defaults to 0 when it is never assigned.
    ''' </summary>
    Public Property MinimumDays As Int32
#Region "****************CU Viewable Item Configuration PI 76743 started"
    Public Property CustomerViewComment1 As Boolean
    Public Property CustomerViewComment2 As Boolean
    ''' <summary>
    ''' Unlike CustomerView, this nullable Boolean has three states: True, False and Nothing.
    ''' </summary>
    Public Property CustomerViewFRT As Nullable(Of Boolean)
    Public Property CustomerDescriptionFRT As String
    Public Property CustomerViewComment1FRT As Nullable(Of Boolean)
    Public Property CustomerViewComment2FRT As Nullable(Of Boolean)
    Public Property AvailableOn As String
#End Region
#Region "****************PI 72662 THIS ITEM ONLY - to view/search using Inforat rename PI Code if needed START"
    Public Property TrackingCodeExplanantion As String
#End Region
#Region "****************INTL WL FILTERING  START "
    Public Property IntranetView As Boolean

#End Region
#Region "****************PI:98214 Adding setting under customer view to permit that Item for reflecting inside HAWB History screen"
    ''' <summary>
    ''' This is a nullable Boolean, so unset, True and False are three distinct states.
    ''' </summary>
    Public Property ReflectItemToHAWBHistory As Nullable(Of Boolean)
#End Region

    ''' <summary>
    ''' ReflectItemToAWB is a nullable Byte rather than a Boolean, so when set it holds a value from
    ''' 0 to 255.
    ''' </summary>
    Public Property ReflectItemToAWB As Nullable(Of Byte)

#Region " PI 107218 NEW PI CODE FIELD TO CAPTURE MAX INT VALUE "
    Public Property Commentsdatatype As String
#End Region
End Class
