''' <summary>
''' Carries the CustomerAWB and DummyAWB strings to link, without the Id and TS that
''' ShipmentsSpotCIRLinkeageRecord holds.
''' </summary>
Public Class ShipmentsSpotCIRLinkeageRequest

    Public Property CustomerAWB As String

    Public Property DummyAWB As String

End Class
