' Holds one database connection configuration as plain mutable fields: where the database is,
' which engine serves it, how to authenticate, and the user name and password for that
' authentication. No property validates anything; each only reads or writes its backing field.
' DBSettings fills this object from the settings file and writes it back, storing CurrentEngine by
' enum name and AuthenticationMode by its integer value.
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums

Namespace BusinessEntities
Public Class DBConnectionInformation
  Private _Location As String
  Private _CurrentEngine As DBProvider
  Private _AuthenticationMode As AuthenticationEnum
  Private _UserName As String
  Private _Password As String

  ''' <summary>
  ''' Server\Database
  ''' </summary>
  Public Property Location As String
    Get
      Return _Location
    End Get
    Set(value As String)
      _Location = value
    End Set
  End Property
  Public Property CurrentEngine As DBProvider
    Get
      Return _CurrentEngine
    End Get
    Set(value As DBProvider)
      _CurrentEngine = value
    End Set
  End Property
  Public Property AuthenticationMode As AuthenticationEnum
    Get
      Return _AuthenticationMode
    End Get
    Set(value As AuthenticationEnum)
      _AuthenticationMode = value
    End Set
  End Property
  Public Property UserName As String
    Get
      Return _UserName
    End Get
    Set(value As String)
      _UserName = value
    End Set
  End Property
  Public Property Password As String
    Get
      Return _Password
    End Get
    Set(value As String)
      _Password = value
    End Set
  End Property
End Class
End Namespace
