' Stands in for DevExpress LookAndFeel and Skins: a skin name is kept and reported, no skin is drawn.
Namespace DevExpress.LookAndFeel

    ''' <summary>The look chosen for the application: only the skin name, which the forms store and compare.</summary>
    Public Class UserLookAndFeel
        Public Property SkinName As String = DevExpress.Skins.SkinManager.DefaultSkinName

        Public ReadOnly Property ActiveSkinName As String
            Get
                Return SkinName
            End Get
        End Property

        ''' <summary>Accepts a known skin name; an empty or unknown one leaves the current skin.</summary>
        Public Sub SetSkinStyle(skinName As String)
            If String.IsNullOrEmpty(skinName) Then Return
            If DevExpress.Skins.SkinManager.Default.Skins.Exists(Function(s) s.SkinName = skinName) Then Me.SkinName = skinName
        End Sub
    End Class

    ''' <summary>The application-wide look; every instance shares one UserLookAndFeel.</summary>
    Public Class DefaultLookAndFeel
        Inherits Component

        Private Shared ReadOnly _Shared As New UserLookAndFeel()

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return _Shared
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.Skins

    Public Class SkinContainer
        Public Sub New(skinName As String)
            Me.SkinName = skinName
        End Sub

        Public ReadOnly Property SkinName As String
    End Class

    ''' <summary>The skins that can be chosen: plain names only, all drawn the same.</summary>
    Public Class SkinManager
        Friend Const DefaultSkinName As String = "Default"

        Public Shared ReadOnly Property [Default] As New SkinManager()

        Public ReadOnly Property Skins As New List(Of SkinContainer) From {
            New SkinContainer(DefaultSkinName), New SkinContainer("iMaginary")}
    End Class

End Namespace
