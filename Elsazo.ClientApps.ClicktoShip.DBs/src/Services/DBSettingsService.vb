' Checks several databases in turn by building and then disposing each one's context, and gathers
' every failure into one shared response. Each target has its own Try block, so a failing database
' never keeps the later ones from being checked.
Imports Elsazo.ClientApps.ClicktoShip.DBs.BusinessEntities

Namespace Services
Partial Public Class DBSettingsService

  ''' <summary>
  ''' Any exception from a target is caught and becomes an error code whose argument names that
  ''' target, for example "Region B".
  ''' </summary>
  Public Shared Function TestConnection() As FunctionResponse
    Dim functionResponse As FunctionResponse = New FunctionResponse()
    Try
      ' The Using body is empty, so a check passes only if neither construction nor Dispose
      ' throws.
      Using DB As New DBMain(False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"Main"}))
    End Try
    Try
      Using DB As New DBGlobal(False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"Global"}))
    End Try
    Try
      ' Regions A to D are built by letter and each is checked separately.
      Using DB As New DBRegion("A", False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"Region A"}))
    End Try
    Try
      Using DB As New DBRegion("B", False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"Region B"}))
    End Try
    Try
      Using DB As New DBRegion("C", False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"Region C"}))
    End Try
    Try
      Using DB As New DBRegion("D", False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"Region D"}))
    End Try
    Try
      Using DB As New DBAddressbook(False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"AddressBook"}))
    End Try
    Try
      Using DB As New DBLocal(False)
      End Using
    Catch ex As Exception
      functionResponse.AddErrorCode(New ErrorCode("ErrorConnectingToDatabase", {"Local"}))
    End Try
    ' The response holds between zero and eight error codes, in the order the targets were
    ' checked.
    Return functionResponse
  End Function

End Class
End Namespace
