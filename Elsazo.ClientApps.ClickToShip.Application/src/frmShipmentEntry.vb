Imports DevExpress.XtraBars.Ribbon

''' <summary>
''' Controls and layout live in the designer partial.
''' </summary>
Public Class frmShipmentEntry


    ''' <summary>
    ''' Controls are Nothing until InitializeComponent runs, so keep it first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
