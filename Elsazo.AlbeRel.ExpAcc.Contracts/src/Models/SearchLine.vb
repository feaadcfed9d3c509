Namespace Models
    ''' <summary>
    ''' A search line is a text to sent down to the server for searching. The client will create text
    ''' onto the client and send down to the server.
    ''' </summary>
    ''' <remarks>Sentence can be built within the JavaScript of the client but searching is done on the
    ''' server
    ''' All searches are build using (in C#) Expression trees. This classes act like the tree node
    ''' </remarks>
    Public Class SearchLine
        ''' <summary>
        ''' The property that you wish to search with like Name
        ''' </summary>
        Public Property SelectedField As String
        ''' <summary>
        ''' The operator to be used during a comparaison. For example, Equals
        ''' </summary>
        Public Property SelectedOperator As SearchOperatorEnum
        ''' <summary>
        ''' The value to be compare against. 1- For strings, use an ExpressionTree containing only on And , the 
        ''' engine will search after every word .. 2-The date must be of th form month/day/year
        ''' 3- For boolean the value must be 1 for true 0 for false 
        ''' </summary>
        Public Property SearchValue As Object
        ''' <summary>
        ''' Will currently be used to send the 2nd date in a range search
        ''' </summary>
        ''' <remarks>Eventually other method of searching that use 2 parameters
        ''' should use this prop
        ''' </remarks>
        Public Property SearchValue2 As Object
    End Class
End Namespace
