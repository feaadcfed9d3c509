Imports Elsazo.ClientApps.ClicktoShip.DBs.BusinessEntities
Imports Elsazo.ClientApps.ClicktoShip.DBs.Enums
Imports System.IO
Imports System.Reflection
Imports System.Xml

Namespace DataEntities
''' <summary>
''' Settings are cached in shared fields and read from the file once. Every save writes the file,
''' drops the cache and reloads it.
''' </summary>
Friend Class DBSettings
  Private Const _OnlineGUID As String = "ffbb5ed0-812f-4946-ba68-1dd0a37454ee"
  Private Const _OfflineGUID As String = "544a1866-42d0-4d5c-aa71-e2d5af8307cf"


  Private Shared _XMLDocument As XmlDocument = Nothing
  Private Shared _SettingsNode As XmlNode = Nothing
  Private Shared _DBConnectionInformation As DBConnectionInformation = Nothing

  Friend Shared ReadOnly Property FileName() As String
    Get
      Dim _File As FileInfo = New FileInfo(Assembly.GetExecutingAssembly.Location)
      ' The file sits in the same folder as this assembly.
      Return Path.Combine(_File.DirectoryName, "system.settings")
    End Get
  End Property

  ''' <summary>
  ''' If not loaded already, loads the settings file as an XML document.
  ''' </summary>
  Private Shared Sub LoadSettingsFile()
    If _XMLDocument Is Nothing Then
      _XMLDocument = New XmlDocument
      _XMLDocument.LoadXml(File.ReadAllText(FileName)) 'Loads settings file.
      _SettingsNode = _XMLDocument.DocumentElement
    End If
  End Sub

  ''' <summary>
  ''' Is True if the app settings file exists; otherwise returns False
  ''' </summary>
  Friend Shared Function SettingsFileExist() As Boolean
    Return File.Exists(FileName)
  End Function

  ''' <summary>
  ''' Returns the Database connection configuration entered by the user.
  ''' </summary>
  Friend Shared Function GetDBConnectionInformation() As DBConnectionInformation
    If Not _DBConnectionInformation Is Nothing Then
      Return _DBConnectionInformation
    End If
    'Here we has to load the settings for the Application...
    LoadSettingsFile()
    _DBConnectionInformation = New DBConnectionInformation
    ' The "//" lookups match an element anywhere in the document. A missing element throws
    ' NullReferenceException.
    _DBConnectionInformation.UserName = _SettingsNode.SelectSingleNode("//UserName").InnerText.Trim
    _DBConnectionInformation.Password = _SettingsNode.SelectSingleNode("//Password").InnerText.Trim
    ' The text is upper-cased before comparing, so "VistaDB" written by the save path reads back
    ' as VistaDB.
    Select Case _SettingsNode.SelectSingleNode("//CurrentEngine").InnerText.Trim.ToUpperInvariant
      Case "VISTADB"
        _DBConnectionInformation.CurrentEngine = DBProvider.VistaDB
      Case "SQLSERVER"
        _DBConnectionInformation.CurrentEngine = DBProvider.SQLServer
      Case Else
        _DBConnectionInformation.CurrentEngine = DBProvider.NotSupported
    End Select
    _DBConnectionInformation.Location = _SettingsNode.SelectSingleNode("//DatabaseLocation").InnerText.Trim
    ' Compared without case folding. The save path writes the enum's numeric value, so Windows and
    ' SQLServer must stay 1 and 2 to round-trip.
    Select Case _SettingsNode.SelectSingleNode("//AuthenticationMode").InnerText.Trim
      Case "1"
        _DBConnectionInformation.AuthenticationMode = AuthenticationEnum.Windows
      Case "2"
        _DBConnectionInformation.AuthenticationMode = AuthenticationEnum.SQLServer
      Case Else
        _DBConnectionInformation.AuthenticationMode = AuthenticationEnum.NotSupported
    End Select
    Return _DBConnectionInformation
  End Function


  ''' <summary>
  ''' Requires the settings to be loaded already, e.g. by GetDBConnectionInformation; otherwise
  ''' _SettingsNode is Nothing and this throws.
  ''' </summary>
  Friend Shared Sub SaveDBConnectionInformation(ByVal DBConnectionInformation As BusinessEntities.DBConnectionInformation)
    _SettingsNode.SelectSingleNode("//UserName").InnerText = DBConnectionInformation.UserName
    _SettingsNode.SelectSingleNode("//Password").InnerText = DBConnectionInformation.Password
    _SettingsNode.SelectSingleNode("//CurrentEngine").InnerText = DBConnectionInformation.CurrentEngine.ToString
    _SettingsNode.SelectSingleNode("//DatabaseLocation").InnerText = DBConnectionInformation.Location
    _SettingsNode.SelectSingleNode("//AuthenticationMode").InnerText = CInt(DBConnectionInformation.AuthenticationMode).ToString
    _XMLDocument.Save(FileName)
    ' Clearing both caches makes the next read come from the saved file.
    _XMLDocument = Nothing
    _DBConnectionInformation = Nothing
    LoadSettingsFile()
  End Sub

  Friend Shared Function IsFirstRun() As Boolean
    LoadSettingsFile()
    ' Convert.ToBoolean accepts "True" or "False" in any case. Any other text throws
    ' FormatException.
    Return Convert.ToBoolean(_SettingsNode.SelectSingleNode("//FirstRun").InnerText.Trim)
  End Function

  ''' <summary>
  ''' Returns the Current Application Mode
  ''' </summary>
  Friend Shared Function Mode() As ModeEnum
      LoadSettingsFile()
      ' Safely locate the <Mode> element
      Dim modeNode As XmlNode = _SettingsNode.SelectSingleNode("//Mode")
      If modeNode Is Nothing Then
          ' If the node doesn't exist, default to Online data access
          Return ModeEnum.Online
      End If

      ' Normalize GUID text
      Dim value As String = modeNode.InnerText.Trim()
      ' An empty element means NA, while a missing one means Online.
      If String.IsNullOrEmpty(value) Then
          Return ModeEnum.NA
      End If

      ' Map known GUIDs to proper Mode enum values.
      If String.Equals(value, _OnlineGUID, StringComparison.InvariantCultureIgnoreCase) Then
          Return ModeEnum.Online
      ElseIf String.Equals(value, _OfflineGUID, StringComparison.InvariantCultureIgnoreCase) Then
          Return ModeEnum.Offline
      Else
          Return ModeEnum.NA
      End If
  End Function
  ''' <summary>
  ''' Returns the language set by the user
  ''' </summary>
  ''' <returns>a two letter ISO language code</returns>
  Friend Shared Function GetSelectedLanguageCode() As String
    LoadSettingsFile()
    Dim languageNode As XmlNode = _SettingsNode.SelectSingleNode("//SelectedLanguage")
    If languageNode Is Nothing Then
      ' A missing element defaults to English.
      Return "en"
    Else
      Return languageNode.InnerText.Trim
    End If
  End Function

  ''' <summary>
  ''' Save the Language Code inside the settings file
  ''' </summary>
  Friend Shared Sub SaveSelectedLanguageCode(ByVal Code As String)
    ' Requires loaded settings. When absent, the element is appended directly under the root.
    If _SettingsNode.SelectSingleNode("//SelectedLanguage") Is Nothing Then
      Dim _Element As XmlElement = _XMLDocument.CreateElement("SelectedLanguage")
      _Element.InnerText = Code
      _SettingsNode.AppendChild(_Element)
    Else
      _SettingsNode.SelectSingleNode("//SelectedLanguage").InnerText = Code
    End If
    _XMLDocument.Save(FileName)
    _XMLDocument = Nothing
    _DBConnectionInformation = Nothing
    LoadSettingsFile()
  End Sub

  ''' <summary>
  ''' Clears the first run flag.
  ''' </summary>
  Friend Shared Sub ClearFirstRun()
    ' Requires loaded settings. IsFirstRun reads "False" back as False.
    _SettingsNode.SelectSingleNode("//FirstRun").InnerText = "False"    'Here we remove the firstrun flag
    _XMLDocument.Save(FileName)
    _XMLDocument = Nothing
    LoadSettingsFile()
  End Sub
End Class
End Namespace
