Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class FieldCategories
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.FieldCategories", GetType(FieldCategories).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property _1() As String
            Get
                Return ResourceManager.GetString("1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _2() As String
            Get
                Return ResourceManager.GetString("2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _3() As String
            Get
                Return ResourceManager.GetString("3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _4() As String
            Get
                Return ResourceManager.GetString("4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _5() As String
            Get
                Return ResourceManager.GetString("5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _6() As String
            Get
                Return ResourceManager.GetString("6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _7() As String
            Get
                Return ResourceManager.GetString("7", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
