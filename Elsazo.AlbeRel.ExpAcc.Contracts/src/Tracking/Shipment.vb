Namespace Tracking.Contracts
''' <summary>
''' A shipment (HAWB) of the tracking service, as IHAWBChargeServiceQC.ProcessHAWBCharge takes it. No caller reads a member of it yet.
''' </summary>
Public Class Shipment
End Class
End Namespace
