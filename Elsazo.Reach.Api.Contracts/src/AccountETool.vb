
''' <summary>
''' Carries an account's statement, invoice and POD delivery settings as plain auto-implemented
''' properties with no logic. The Statement and Invoice groups mirror each other field for field,
''' and the Invoice group adds InvoiceRunAt.
''' </summary>
Public Class AccountETool

#Region " Properties "

    Public Property AccountEToolID() As Integer

    Public Property StatementEmailTo() As String

    Public Property StatementEmailCC() As String

    Public Property StatementEmailBCC() As String

    Public Property StatementEmailSubject() As String

    Public Property StatementEmailBody() As String

    ''' <summary>
    ''' This is a nullable Integer, so an unset attachment type reads as Nothing instead of 0. The
    ''' report IDs below behave the same way.
    ''' </summary>
    Public Property StatementAttachementType() As Integer?

    Public Property StatementReportID() As Integer?

    Public Property StatementReportIDFRT() As Integer?

    Public Property InvoiceEmailTo() As String

    Public Property InvoiceEmailCC() As String

    Public Property InvoiceEmailBCC() As String

    Public Property InvoiceEmailSubject() As String

    Public Property InvoiceEmailBody() As String

    Public Property InvoiceAttachementType() As Integer?

    Public Property InvoiceRunAt() As String

    Public Property InvoiceReportID() As Integer?

    Public Property InvoiceReportIDFRT() As Integer?

    ''' <summary>
    ''' Boolean? allows three states: True, False, or Nothing when it was never set.
    ''' </summary>
    Public Property PODSubscription() As Boolean?

    Public Property PODProducts() As String

    Public Property PODCommunicationMethod() As String

    Public Property PODEmailTo() As String

    Public Property PODFaxNumber() As String

    Public Property PODFrequency() As String

    Public Property PODNotificationOn() As String

    ''' <summary>
    ''' The PIN is held as a String, so any leading zeros are preserved.
    ''' </summary>
    Public Property PINNumber() As String

    Public Property TS() As DateTime

    Public Property Destination() As String

    Public Property FileFormat() As String

#End Region

End Class
