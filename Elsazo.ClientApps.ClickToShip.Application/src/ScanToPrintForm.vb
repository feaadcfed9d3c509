Public Class ScanToPrintForm

    Public Sub New()
        ' BaseImportForm's constructor runs first, so designer settings here override its
        ' defaults.
        MyBase.New(1, True)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
