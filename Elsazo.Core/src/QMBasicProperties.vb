Imports System.Runtime.Serialization

''' <summary>
''' Message properties a publisher may hand to the queue manager with IQMPublisher.Submit.
''' </summary>
<DataContract()> _
Public Class QMBasicProperties
End Class
