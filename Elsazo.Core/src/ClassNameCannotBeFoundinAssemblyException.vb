Imports System.Runtime.Serialization

''' <summary>
''' An exception which is thrown when we have requested to create an instance of a class which cannot be found in the assembly.
''' </summary>
<Serializable()> _
Public Class ClassNameCannotBeFoundinAssemblyException
    Inherits Elsazo.Core.BaseException

    ''' <summary>
    ''' Initializes a new instance of the <see cref="ClassNameCannotBeFoundinAssemblyException" /> class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="ClassNameCannotBeFoundinAssemblyException" /> class.
    ''' </summary>
    ''' <param name="si">The SerializationInfo.</param>
    ''' <param name="sc">The StreamingContext.</param>
    Public Sub New(ByVal si As SerializationInfo, ByVal sc As StreamingContext)
        MyBase.New(si, sc)
    End Sub
End Class
