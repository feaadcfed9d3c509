''' <summary>
''' Seven action codes numbered zero to six; Unassigned is the zero default.
''' </summary>
Public Enum CollectionActionEnum
    Unassigned = 0
    Cancel = 1
    Reschedule = 2
    Schedule = 3
    ClearRemarks = 4
    Relay = 5
    DroppedOff = 6

End Enum
