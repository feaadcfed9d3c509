''' <summary>
''' The setting, component and log codes that the services name. Entity settings (type 1) and
''' customer settings (type 1) are read from the back-office setting services by these numbers;
''' where other files of this project pass the number itself, the member carries that number.
''' </summary>
Public Enum SystemSettingTypes
    PublicWebSite = 1
End Enum

Public Enum SystemSettings
    CutOffTime = 163
    DimentionalFactor = 199
    DomesticDimensionalFactor = 200
    EORIValidation = SettingIDs.EORIValidation
    EORICountriesList = SettingIDs.EORICountryCodes
    OriginAllowedCODCurrencies = 410
    DestinationAllowedCODCurrencies = 411
End Enum

Public Enum SystemCustomerSettingTypes
    PackCentralWS = 1
End Enum

Public Enum SystemCustomerSettings
    pack_manifestWaybill_UseAccountEntityAsOriginEntity = 30
End Enum

Public Enum ApiLevel
    Invoices = 1
End Enum

Public Enum SettingField
    MaxStockRange = 31
End Enum

''' <summary>
''' The component types of the client's upgrade records (ClientApp is the client's Main = 1).
''' </summary>
Public Enum ComponentType
    ClientApp = 1
    Service = 9
    TokenProvider = 12
End Enum

Public Enum ErrorType
    CS_ERR = 1
End Enum

''' <summary>
''' Search types of the tracking component: a date range is 2, as PTrackWaybill passes it.
''' </summary>
Public Enum RequestTypes
    DateRange = 2
End Enum

Public Enum DocumentType
    WaybillCreate = 1
End Enum

Namespace Enums

    Public Enum ApplicationModule
        WebService = 1
    End Enum

    Public Class Ids

        Public Enum Id
            Configuration = 1
        End Enum

        Public Enum Setting
            ExpMinValue = 420
            ExpMaxValue = 421
            DomMinValue = 422
            DomMaxValue = 423
        End Enum

    End Class

End Namespace

Namespace Global.Elsazo.Lib

    Public Enum LogCategory
        Information = 1
        [Error] = 2
    End Enum

End Namespace

Public Module DateExtensions

    ''' <summary>
    ''' The date as BizTalk documents carry it: yyyy-MM-ddTHH:mm:ss.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToBizTalkDateString(Value As Date) As String
        Return Value.ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
