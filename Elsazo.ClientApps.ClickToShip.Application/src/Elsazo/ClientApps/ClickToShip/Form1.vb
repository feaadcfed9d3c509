' Declares a form whose only handler, for Button1 clicks, does nothing.
Imports Elsazo.ClientApps.ClickToShip.Application
Namespace Global.Elsazo.ClientApps.ClickToShip
Public Class Form1

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub
End Class
End Namespace
