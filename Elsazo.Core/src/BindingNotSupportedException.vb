''' <summary>
''' We have been asked to support a binding which is not supported by this class.
''' </summary>
<Serializable()> _
Public Class BindingNotSupportedException
    Inherits Elsazo.Core.BaseException

    ''' <summary>
    ''' Initializes a new instance of the <see cref="BindingNotSupportedException" /> class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="BindingNotSupportedException" /> class.
    ''' </summary>
    ''' <param name="si">The SerializationInfo.</param>
    ''' <param name="sc">The StreamingContext.</param>
    Public Sub New(ByVal si As System.Runtime.Serialization.SerializationInfo, ByVal sc As System.Runtime.Serialization.StreamingContext)
        MyBase.New(si, sc)
    End Sub
End Class
