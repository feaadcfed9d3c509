''' <summary>
''' Groups request values into plain auto-implemented properties with no logic. PINumbers starts as
''' Nothing, so a caller must assign a list before adding to it. Every flag is Nullable(Of Boolean),
''' so each can be left Nothing as a third state besides True and False.
''' </summary>
Public Class PINumberRequest

    Public Property Category As String
    Public Property PINumbers As List(Of String)
    Public Property ProblemCode As String
    Public Property Status As String
    Public Property Condition As String
    Public Property PINumberID As Nullable(Of Integer)
    Public Property DeliveryStatus As Nullable(Of Boolean)
    Public Property FinalStatus As Nullable(Of Boolean)
    Public Property DiscrepancyStatus As Nullable(Of Boolean)
    Public Property CreateProblem As Nullable(Of Boolean)
    Public Property ViewInInboundUserUpdates As Nullable(Of Boolean)
    Public Property ViewInReconciliation As Nullable(Of Boolean)
    Public Property OutboundUpdate As Nullable(Of Boolean)
    Public Property InboundUpdate As Nullable(Of Boolean)
    Public Property GeneralUpdate As Nullable(Of Boolean)
    Public Property Active As Nullable(Of Boolean)



End Class 'PINumberRequest
