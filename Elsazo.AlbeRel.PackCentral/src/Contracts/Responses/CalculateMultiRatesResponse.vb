' Returns the computed rates for a multi-rate request together with the error flag, error list and
' timing that are inherited from BaseResponse.
Imports System.Runtime.Serialization
Imports Elsazo.AlbeRel.PackCentral.Contracts.Models

Namespace Contracts.Responses
<DataContract(Name:="CalculateMultiRatesResponse")>
Public Class CalculateMultiRatesResponse
    Inherits BaseResponse
    Implements IExtensibleDataObject

    ''' <summary>
    ''' Order 3 places this member after the base class members, which are numbered 0 to 2.
    ''' </summary>
    <DataMember(Name:="RateResults", Order:=3)>
    Public Property RateResults As ProductTypeRateResult()

    Public Property ExtensionData As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData
End Class
End Namespace
