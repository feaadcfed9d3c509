''' <summary>
''' A plain data record used as the element type of Account.AccountActivities; its auto-implemented
''' properties store whatever is assigned, with no validation or defaults beyond the type defaults.
''' </summary>
Public Class AccountActivity
  Public Property AccountActivityID() As Int32
  Public Property SourceCode() As String
  Public Property ActionCode() As String
  Public Property Reference() As String
  Public Property Description() As String
  Public Property HasAttachment() As Boolean
  Public Property Comments() As String
  Public Property ActionDate() As Date
  Public Property CreatedBy() As String
  Public Property TS() As Date
End Class
