' Binary expression trees for the formula parser: each Tree wraps a root TreeNode holding an
' operator or operand, and children hold strings or nested Trees, read back through Root.LeftNode
' and Root.RightNode during evaluation.
Namespace Services

Friend Class TreeNode

    Public Value As Object
    Public LeftNode As TreeNode
    Public RightNode As TreeNode
    Public Sub New()


    End Sub

End Class

Class Tree
    Public _root As TreeNode
    Private _rootstring As String
    Public Root As TreeNode

    Private Sub New()
    End Sub

    Public Sub New(rootValue As Object)
        _rootstring = rootValue.ToString
        _root = GetNode(rootValue)
        Root = _root
    End Sub


    ''' <summary>
    ''' Returns the text captured at construction, which the parser compares against "(" and
    ''' operator names.
    ''' </summary>
    Public Function RootValueString() As Object
        Return _rootstring
    End Function

    ''' <summary>
    ''' The first call fills the right child and the second fills the left, matching PopConnectPush
    ''' popping the right operand first; a third call would descend into the left child.
    ''' </summary>
    Public Sub AddtoTree(value As Object)
        Dim y As TreeNode
        Dim x As TreeNode
        y = _root
        x = _root
        Do While Not (x Is Nothing)
            y = x
            If x.RightNode Is Nothing Then
                x = x.RightNode
            Else
                x = x.LeftNode
            End If
        Loop

        If y.RightNode Is Nothing Then
            y.RightNode = GetNode(value)
        Else
            y.LeftNode = GetNode(value)
        End If
    End Sub

    Private Sub inOrderTraverse(node As TreeNode)
        If Not (node Is Nothing) Then
            inOrderTraverse(node.LeftNode)
            inOrderTraverse(node.RightNode)
        End If
    End Sub

    Private Function GetNode(value As Object) As TreeNode
        Dim tn As New TreeNode
        tn.Value = value
        Return tn
    End Function
End Class

End Namespace
