Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class ImportFieldsDisplayNames

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Elsazo.ClientApps.ClickToShip.Application.ImportFieldsDisplayNames", GetType(ImportFieldsDisplayNames).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property _1() As String
            Get
                Return ResourceManager.GetString("1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _10() As String
            Get
                Return ResourceManager.GetString("10", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _11() As String
            Get
                Return ResourceManager.GetString("11", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _12() As String
            Get
                Return ResourceManager.GetString("12", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _13() As String
            Get
                Return ResourceManager.GetString("13", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _14() As String
            Get
                Return ResourceManager.GetString("14", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _15() As String
            Get
                Return ResourceManager.GetString("15", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _16() As String
            Get
                Return ResourceManager.GetString("16", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _17() As String
            Get
                Return ResourceManager.GetString("17", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _18() As String
            Get
                Return ResourceManager.GetString("18", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _19() As String
            Get
                Return ResourceManager.GetString("19", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _2() As String
            Get
                Return ResourceManager.GetString("2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _20() As String
            Get
                Return ResourceManager.GetString("20", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _21() As String
            Get
                Return ResourceManager.GetString("21", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _22() As String
            Get
                Return ResourceManager.GetString("22", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _23() As String
            Get
                Return ResourceManager.GetString("23", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _24() As String
            Get
                Return ResourceManager.GetString("24", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _25() As String
            Get
                Return ResourceManager.GetString("25", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _26() As String
            Get
                Return ResourceManager.GetString("26", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _27() As String
            Get
                Return ResourceManager.GetString("27", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _28() As String
            Get
                Return ResourceManager.GetString("28", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _29() As String
            Get
                Return ResourceManager.GetString("29", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _3() As String
            Get
                Return ResourceManager.GetString("3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _30() As String
            Get
                Return ResourceManager.GetString("30", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _31() As String
            Get
                Return ResourceManager.GetString("31", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _32() As String
            Get
                Return ResourceManager.GetString("32", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _33() As String
            Get
                Return ResourceManager.GetString("33", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _34() As String
            Get
                Return ResourceManager.GetString("34", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _35() As String
            Get
                Return ResourceManager.GetString("35", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _36() As String
            Get
                Return ResourceManager.GetString("36", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _37() As String
            Get
                Return ResourceManager.GetString("37", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _38() As String
            Get
                Return ResourceManager.GetString("38", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _39() As String
            Get
                Return ResourceManager.GetString("39", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _4() As String
            Get
                Return ResourceManager.GetString("4", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _40() As String
            Get
                Return ResourceManager.GetString("40", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _41() As String
            Get
                Return ResourceManager.GetString("41", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _42() As String
            Get
                Return ResourceManager.GetString("42", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _43() As String
            Get
                Return ResourceManager.GetString("43", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _44() As String
            Get
                Return ResourceManager.GetString("44", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _45() As String
            Get
                Return ResourceManager.GetString("45", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _46() As String
            Get
                Return ResourceManager.GetString("46", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _47() As String
            Get
                Return ResourceManager.GetString("47", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _48() As String
            Get
                Return ResourceManager.GetString("48", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _49() As String
            Get
                Return ResourceManager.GetString("49", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _5() As String
            Get
                Return ResourceManager.GetString("5", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _50() As String
            Get
                Return ResourceManager.GetString("50", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _51() As String
            Get
                Return ResourceManager.GetString("51", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _52() As String
            Get
                Return ResourceManager.GetString("52", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _53() As String
            Get
                Return ResourceManager.GetString("53", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _54() As String
            Get
                Return ResourceManager.GetString("54", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _55() As String
            Get
                Return ResourceManager.GetString("55", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _56() As String
            Get
                Return ResourceManager.GetString("56", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _57() As String
            Get
                Return ResourceManager.GetString("57", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _58() As String
            Get
                Return ResourceManager.GetString("58", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _59() As String
            Get
                Return ResourceManager.GetString("59", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _6() As String
            Get
                Return ResourceManager.GetString("6", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _60() As String
            Get
                Return ResourceManager.GetString("60", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _61() As String
            Get
                Return ResourceManager.GetString("61", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _62() As String
            Get
                Return ResourceManager.GetString("62", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _63() As String
            Get
                Return ResourceManager.GetString("63", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _64() As String
            Get
                Return ResourceManager.GetString("64", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _65() As String
            Get
                Return ResourceManager.GetString("65", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _66() As String
            Get
                Return ResourceManager.GetString("66", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _67() As String
            Get
                Return ResourceManager.GetString("67", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _68() As String
            Get
                Return ResourceManager.GetString("68", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _69() As String
            Get
                Return ResourceManager.GetString("69", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _7() As String
            Get
                Return ResourceManager.GetString("7", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _70() As String
            Get
                Return ResourceManager.GetString("70", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _71() As String
            Get
                Return ResourceManager.GetString("71", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _72() As String
            Get
                Return ResourceManager.GetString("72", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _8() As String
            Get
                Return ResourceManager.GetString("8", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _9() As String
            Get
                Return ResourceManager.GetString("9", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
