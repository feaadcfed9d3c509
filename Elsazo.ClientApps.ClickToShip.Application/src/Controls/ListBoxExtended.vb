' Gives the list box a cancellable SelectedIndexChanging event that runs before
' SelectedIndexChanged. A cancel puts the selection back to the last index that was let through.
Imports System.ComponentModel

Namespace Controls
Public Class ListBoxExtended
    Inherits ListBox

    Private _LastAcceptedSelectedIndex As Integer = -1
    <Browsable(False)> _
    Public Property LastAcceptedSelectedIndex() As Integer
        Get
            Return Me._LastAcceptedSelectedIndex
        End Get
        Private Set(value As Integer)
            Me._LastAcceptedSelectedIndex = value
        End Set
    End Property

    Public Event SelectedIndexChanging As CancelEventHandler

    Public Sub New()
        LastAcceptedSelectedIndex = -1
    End Sub

    Protected Sub OnSelectedIndexChanging(e As CancelEventArgs)
        RaiseEvent SelectedIndexChanging(Me, e)

    End Sub
    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        ' The guard stops the loop when the index is set back. The reset raises this method again
        ' with SelectedIndex already equal to LastAcceptedSelectedIndex, so no event fires and
        ' SelectedIndexChanged only sees accepted changes.
        If LastAcceptedSelectedIndex <> SelectedIndex Then
            Dim args As New CancelEventArgs()
            OnSelectedIndexChanging(args)
            If Not args.Cancel Then
                LastAcceptedSelectedIndex = SelectedIndex
                MyBase.OnSelectedIndexChanged(e)
            Else
                SelectedIndex = LastAcceptedSelectedIndex ' Reset the previous value
            End If
        End If
    End Sub
End Class
End Namespace
