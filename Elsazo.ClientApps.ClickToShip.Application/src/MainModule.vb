Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.ClickToShip.Lib.Entities

Friend Module MainModule

#Region "Fields"

    ''' <summary>
    ''' Module fields are shared by all code in the application, and this one starts as Nothing
    ''' until something assigns it.
    ''' </summary>
    Public LoggedInUser As CurrentUser = Nothing
    Public LoggedInUserRecord As LoggedInUserRecord = Nothing
    ''' <summary>
    ''' False by default, so the application starts in online mode.
    ''' </summary>
    Public IsOffline As Boolean = False

#End Region

#Region "Properties"

    Public SelectedLanguage As LanguageRecord = Nothing

#End Region


End Module
