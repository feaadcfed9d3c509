' Plain data holder pairing a new Bag and user id with a Bag-typed FunctionResponse.
Imports Elsazo.AlbeRel.ExpAcc.Contracts

Public Class ProcessMAWBWithNewBagData

    Public Property NewUnit As Bag
    Public Property UserId As String

    Public Property FunctionResponse As FunctionResponse(Of Bag)

End Class
