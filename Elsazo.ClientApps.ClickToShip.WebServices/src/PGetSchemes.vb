' Fetches the full scheme definition from the scheme service and copies it, field by field, into
' this application's own SchemeRecord and SchemesPropertyRecord types. Process fills CallResponse
' and the two list fields, and callers read them through the properties after it runs. Errors are
' logged and turned into a failed CallResponse that carries the exception message.
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.Core

Friend Class PGetSchemes : Inherits BaseProcess
    ''' <summary>
    ''' Both lists stay Nothing until Process gets a non-Nothing result from the service.
    ''' </summary>
    Private _SchemeRecords As List(Of SchemeRecord) = Nothing
    Private _SchemesPropertiesRecords As List(Of SchemesPropertyRecord) = Nothing
    Private _CallResponse As Common.Contracts.CallResponse = Nothing

#Region " Properties "
    Friend ReadOnly Property SchemeRecords() As List(Of SchemeRecord)
        Get
            Return _SchemeRecords
        End Get
    End Property
    Friend ReadOnly Property SchemesPropertiesRecords() As List(Of SchemesPropertyRecord)
        Get
            Return _SchemesPropertiesRecords
        End Get
    End Property
    Friend ReadOnly Property CallResponse() As Common.Contracts.CallResponse
        Get
            Return _CallResponse
        End Get
    End Property
#End Region

#Region " Constructors "
    Friend Sub New()
    End Sub
#End Region

#Region " Methods - Process "
    ''' <summary>
    ''' Result starts True and stays True when the service returns Nothing; both lists then stay
    ''' Nothing, so callers must handle a successful call with no data.
    ''' </summary>
    Protected Overrides Sub Process()
        _CallResponse = New Common.Contracts.CallResponse With {
            .Result = True,
            .Description = String.Empty
        }
        Try
            ' This empty instance is overwritten by GetScheme before it is read.
            Dim res As AlbeRel.Core.Contracts.ExtendedScheme = New AlbeRel.Core.Contracts.ExtendedScheme()
            Using CoreProxy As CoreClient(Of AlbeRel.Core.Contracts.ISchemeService) = New CoreClient(Of AlbeRel.Core.Contracts.ISchemeService)(GetType(AlbeRel.Core.Contracts.ISchemeService).FullName)
                res = CoreProxy.Instance.GetScheme()
            End Using
            If res IsNot Nothing Then
                ' Both lists are created as soon as a result exists, so a missing Scheme or
                ' SchemeProperties part gives an empty list, not Nothing.
                _SchemeRecords = New List(Of SchemeRecord)
                _SchemesPropertiesRecords = New List(Of SchemesPropertyRecord)
                If res.Scheme IsNot Nothing Then
                    ' The property returns the field set just above, so adding through it fills
                    ' _SchemeRecords. Each field is copied by name, and a new field on the service
                    ' record is not carried over unless it is added here.
                    SchemeRecords.AddRange(res.Scheme.ConvertAll(Function(o As AlbeRel.Core.Contracts.SchemeRecord)
                                                                     Return New SchemeRecord() With {
                                                                         .Active = o.Active,
                                                                         .FormatRegex = o.FormatRegex,
                                                                         .ID = o.ID,
                                                                         .Origins = o.Origins,
                                                                         .Priority = o.Priority,
                                                                         .ProductGroups = o.ProductGroups,
                                                                         .SchemeDescription = o.SchemeDescription,
                                                                         .SchemeName = o.SchemeName,
                                                                         .TS = o.TS,
                                                                         .Type = o.Type,
                                                                         .UpdateEntities = o.UpdateEntities
                                                                     }
                                                                 End Function))
                End If
                If res.SchemeProperties IsNot Nothing Then
                    ' Properties are copied with their SchemeID as given, without checking that a
                    ' matching scheme was returned.
                    SchemesPropertiesRecords.AddRange(res.SchemeProperties.ConvertAll(Function(o As AlbeRel.Core.Contracts.SchemePropertyRecord)
                                                                                          Return New SchemesPropertyRecord() With {
                                                                                              .ExpectedResult = o.ExpectedResult,
                                                                                              .ID = o.ID,
                                                                                              .Priority = o.Priority,
                                                                                              .PropertyName = o.PropertyName,
                                                                                              .PropertyValue = o.PropertyValue,
                                                                                              .SchemeID = o.SchemeID
                                                                                          }
                                                                                      End Function))
                End If
            End If
        Catch ex As Exception
            ' If the failure comes after the scheme list was filled, SchemeRecords keeps its
            ' entries while Result is False.
            Helpers.LogExceptions("GetSchemes", ex.Message, Enums.ApplicationModule.WebService)
            _CallResponse.Result = False
            _CallResponse.Description = ex.Message
        End Try
    End Sub
    Protected Overrides Sub Validate()
    End Sub
#End Region

End Class
