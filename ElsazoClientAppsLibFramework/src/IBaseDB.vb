''' <summary>
''' The object mapper of Elsazo.Core.DbRepo as the client programs use it, with a search on two
''' members at once.
''' </summary>
Public Interface IBaseDB
    Inherits Elsazo.Core.DbRepo.IBaseDB

    ''' <summary>
    ''' Returns the entities whose first member equals the first value and whose second member
    ''' equals the second value
    ''' </summary>
    Overloads Function SelectAll(Of TEntity As New)(ByVal FindMember1 As String, ByVal WithValueEquals1 As Object,
                                                    ByVal FindMember2 As String, ByVal WithValueEquals2 As Object) As List(Of TEntity)

End Interface
