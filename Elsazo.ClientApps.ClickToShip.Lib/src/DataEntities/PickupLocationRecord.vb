' Holds a pickup location's name and integer ID; only Location_Name is a DataMember, so contract
' serialization leaves ID out.
Imports System.Runtime.Serialization
Imports Elsazo.ClientApps.Lib.Framework

Namespace DataEntities

<DataContract, TableInfo("Pickup_Locations", "ID", True)>
Public Class PickupLocationRecord

    <DataMember()> Public Property Location_Name As String

  Public Property ID As Integer
End Class

End Namespace
