''' <summary>
''' The version number of a module assembly (ClickToShipReports.dll), which UpgradingService reads
''' to report the module's current version.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly, AllowMultiple:=False)>
Public Class AssemblyVersionAttrib
    Inherits Attribute

    Public ReadOnly Property Version As Integer

    Public Sub New(Version As Integer)
        _Version = Version
    End Sub

End Class
