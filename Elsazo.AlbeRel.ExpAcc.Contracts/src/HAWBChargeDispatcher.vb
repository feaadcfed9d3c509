''' <summary>
''' Data holder for a charge code with an optional ActionType, a product group, an entity, an
''' optional validity window and an Active flag.
''' </summary>
Public Class HAWBChargeDispatcher
    Public Property ID As Integer
    Public Property ChargeCode As String
    ''' <summary>
    ''' Nullable, so an unset value is Nothing, not 0.
    ''' </summary>
    Public Property ActionType As Byte?
    Public Property ProductGroup As String
    Public Property Entity As String
    Public Property ValidFrom As Date?
    Public Property ValidTo As Date?
    Public Property Active As Boolean
    Public Property TS As Date
    ''' <summary>
    ''' Brackets are required because Class is a Visual Basic keyword.
    ''' </summary>
    Public Property [Class] As String
End Class
