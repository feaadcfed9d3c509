' Sets the scope of a GST rule: origin, destination, or both through All.
Namespace Enums
    Public Enum GstRuleTypeEnum
        Origin = 1
        Destination = 2
        All = 3
    End Enum
End Namespace
