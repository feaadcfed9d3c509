' Adds a cancellable SelectedIndexChanging event to the combo box, raised before the usual
' SelectedIndexChanged. If a handler cancels it, the selection goes back to the last accepted
' index and SelectedIndexChanged is not raised for that change.
Imports System.ComponentModel

Namespace Controls
Public Class ComboBoxExtended
    Inherits ComboBox

    Private _LastAcceptedSelectedIndex As Integer = -1
    <Browsable(False)> _
    Public Property LastAcceptedSelectedIndex() As Integer
        Get
            Return _LastAcceptedSelectedIndex
        End Get
        Private Set(Value As Integer)
            _LastAcceptedSelectedIndex = Value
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
        ' Putting the old index back calls this method again, but the index then equals
        ' LastAcceptedSelectedIndex, so nothing is raised. For example, the accepted index is 2,
        ' the user picks 5, a handler cancels, the index is set back to 2, and the second pass
        ' finds 2 = 2.
        If LastAcceptedSelectedIndex <> SelectedIndex Then
            Dim cancelArg As New CancelEventArgs
            Me.OnSelectedIndexChanging(cancelArg)
            If cancelArg.Cancel = False Then
                LastAcceptedSelectedIndex = MyBase.SelectedIndex
                MyBase.OnSelectedIndexChanged(e)
            Else
                MyBase.SelectedIndex = LastAcceptedSelectedIndex '--- Reset the previous value
            End If
        End If
    End Sub

End Class
End Namespace
