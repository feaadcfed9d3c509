Namespace Dal
''' <summary>
''' Marks a DbContext whose changes are saved with an audit trail (SaveAuditedChanges).
''' </summary>
Public Interface IAuditTrailable
End Interface
End Namespace
