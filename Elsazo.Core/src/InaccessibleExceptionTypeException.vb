Imports System.Runtime.Serialization
''' <summary>
''' Test environments may throw this if there is a different version of the exception in a GAC'd assembly
''' </summary>
<Serializable()> _
Public Class InaccessibleExceptionTypeException
    Inherits BaseException

    ''' <summary>
    ''' Inaccessible Exception Type exception
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Inaccessible Exception Type exception
    ''' </summary>
    ''' <param name="Message">Message for the exception</param>
    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub

    ''' <summary>
    ''' Inaccessible Exception Type exception deserializing constructor
    ''' </summary>
    ''' <param name="si">The SerializationInfo.</param>
    ''' <param name="sc">The StreamingContext.</param>
    Public Sub New(ByVal si As SerializationInfo, ByVal sc As StreamingContext)
        MyBase.New(si, sc)
    End Sub
End Class
