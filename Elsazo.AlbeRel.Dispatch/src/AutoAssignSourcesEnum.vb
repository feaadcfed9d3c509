''' <summary>
''' Distinguishes two assignment origins; AutoDispatch is the zero default value.
''' </summary>
Public Enum AutoAssignSourcesEnum
    AutoDispatch = 0
    AutoAssign = 1
End Enum
