' Lists input control kinds, numbered 1 to 10, from date fields to services and defaulting
' shipper.
Namespace Enums
    Public Enum DataType
        ControlDate = 1
        ControlTime = 2
        ControlDateTime = 3
        ControlNumeric = 4
        ControlText = 5
        ControlEmail = 6
        ControlPhone = 7
        ControlZipCode = 8
        ControlServices = 9
        ControlDefaultingShipper = 10
    End Enum
End Namespace
