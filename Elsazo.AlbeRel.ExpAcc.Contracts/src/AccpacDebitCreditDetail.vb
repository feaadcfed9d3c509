' Holds one service line as plain properties: a service code, its description, a single-precision
' Amount and an ISAccount string.
Imports System.ServiceModel
Public Class AccpacDebitCreditDetail
    Public Property ID As Integer
    Public Property InvoiceID As Integer
    Public Property ServiceCode As String
    Public Property ServiceDescription As String
    Public Property Amount As Single
    Public Property ISAccount As String
    Public Property TS As Date
End Class
