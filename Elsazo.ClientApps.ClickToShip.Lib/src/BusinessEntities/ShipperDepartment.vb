' Row shape for a shipper department, an integer ID and Dept_Name, tied to vShipperDepartment
' through TableInfo.
Namespace BusinessEntities

    <Elsazo.ClientApps.Lib.Framework.TableInfo("vShipperDepartment", "ID", True)>
    Public Class ShipperDepartment

        Public Sub New()

        End Sub

        Public Property ID As Integer

        Public Property Dept_Name As String

    End Class

End Namespace
