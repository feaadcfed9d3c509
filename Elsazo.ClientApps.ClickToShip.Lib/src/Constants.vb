''' <summary>
''' Shared compile-time constants: the application version number, reports assembly file name, web
''' service relative path, two product group codes and a service name.
''' </summary>
Public Class Constants
	Public Const ApplicationVersion As Integer = 6048

	Public Const ReportsAssembly As String = "ClickToShipReports.dll"

	Public Const WebServiceRelativeUrl As String = "/packcentral/Service_6_0.svc"

	Public Const EXPProductGroupCode As String = "EXP"
	Public Const DOMProductGroupCode As String = "DOM"

	Public Const ShieldService As String = "SHIELD"
End Class
