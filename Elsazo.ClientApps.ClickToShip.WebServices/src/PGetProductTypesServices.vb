' Builds the lists of product types and services a client may pick from, for both the "EXP" and
' "DOM" product groups. Process looks up the client's registration from the GUID in the ClientInfo
' given to the constructor and reads the customized service rows for the client's entity. It then
' fetches product types and services for each group through a product service client and copies
' them into ProductRecord and ServiceRecord lists. Services are reordered by the customized rows'
' ServiceOrder, and services without a row are kept after them. Callers read the results and the
' success flag afterwards from ProductTypes, ProductServices and CallResponse.
Imports System.Linq
Imports System.ServiceModel
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports Elsazo.ClientApps.ClickToShip.Lib.DataEntities
Imports Elsazo.ClientApps.Lib.Framework.Common.Contracts
Imports Elsazo.ClientApps.Lib.Framework.Common.Utilities
Imports Elsazo.Core
Imports Elsazo.Core.Utilities
Imports Elsazo.AlbeRel.PackCentral.Contracts
Imports Elsazo.ClientApps.ClickToShip.Lib.BusinessEntities
Imports Elsazo.AlbeRel.Core.Contracts
Imports Elsazo.AlbeRel.PackCentral


''' <summary>
''' Single-use request object: the constructor stores the client context, Process fills the three
''' result fields, and callers read them back through the read-only properties.
''' </summary>
Friend Class PGetProductTypesServices
  Inherits BaseProcess

#Region "Member Variables"
  ''' <summary>
  ''' Supplies RegistrationGuid, Entity and ApplicationVersion to Process; it is set only by the
  ''' public constructor.
  ''' </summary>
  Private _ClientInfo As ClientInfo = Nothing
  ''' <summary>
  ''' These two lists stay Nothing until Process reaches the product lookups. They remain Nothing
  ''' when the registration is not found, and may hold partly built lists if an exception is caught
  ''' midway.
  ''' </summary>
  Private _ProductTypes As List(Of ProductRecord) = Nothing
  Private _ProductServices As List(Of ServiceRecord) = Nothing
  ''' <summary>
  ''' Recreated at the start of each Process run, so it reflects the latest call.
  ''' </summary>
  Private _CallResponse As Common.Contracts.CallResponse = Nothing
#End Region

#Region "Public Properties"
  ''' <summary>
  ''' Returns the field's list itself, so changes made by the caller to the list are seen through
  ''' this property too.
  ''' </summary>
  Friend ReadOnly Property ProductTypes() As List(Of ProductRecord)
    Get
      Return _ProductTypes
    End Get
  End Property
  Friend ReadOnly Property ProductServices() As List(Of ServiceRecord)
    Get
      Return _ProductServices
    End Get
  End Property
  ''' <summary>
  ''' Result True with an empty Description means both product groups were built without an
  ''' exception.
  ''' </summary>
  Friend ReadOnly Property CallResponse() As Common.Contracts.CallResponse
    Get
      Return _CallResponse
    End Get
  End Property
#End Region

#Region "Constructors"
  ''' <summary>
  ''' Class constructor. It accepts an instance of ClientInfo, since many backend
  ''' calls required security info.
  ''' </summary>
  Friend Sub New(ByVal ClientInfo As ClientInfo)
    ' Stored without a null check; a Nothing here fails in Process on the first RegistrationGuid
    ' access, inside the Try, and is reported through CallResponse.
    _ClientInfo = ClientInfo
  End Sub

  ''' <summary>
  ''' Hides the default constructor.
  ''' </summary>
  Private Sub New()
  End Sub
#End Region

#Region "Protected Methods"

  ''' <summary>
  ''' The result fields are only meaningful after this runs. Exceptions raised inside the Try do not
  ''' propagate; they end as CallResponse.Result = False with the exception message as Description.
  ''' </summary>
  Protected Overrides Sub Process()

    ' product groups associated with a business account  
    _CallResponse = New Common.Contracts.CallResponse()

    Try


      Using ClientService As New CoreClient(Of IClientService)(GetType(IClientService).FullName, Nothing, Nothing)
        ' Everything below depends on this record: its Regs_CRMCustID is passed to every product
        ' type and product service lookup.
        Dim PackReg As PackRegistrationRecord = ClientService.Instance.GetPackRegistration(_ClientInfo.RegistrationGuid)
        If PackReg IsNot Nothing Then

          'Getting product type
          Dim ctsCustomizedServices As List(Of Elsazo.AlbeRel.PackCentral.CTSCustomizedService) = Me.GetCTSCustomizedServices(_ClientInfo.Entity, ClientService)
          ' Entity-specific rows take precedence. Only when that search returns Nothing or an
          ' empty list is it repeated with the literal entity value "*", and that second result is
          ' used as is, even if it is also empty.
          If ctsCustomizedServices Is Nothing OrElse ctsCustomizedServices.Count = 0 Then
            ctsCustomizedServices = Me.GetCTSCustomizedServices("*", ClientService)
          End If

          Using ProductService As New CoreClient(Of IProductService)(GetType(IProductService).FullName, Nothing, Nothing)
            ' Types and services are fetched separately per group with the same customer id and
            ' entity, and EXP entries are always added ahead of DOM entries.
            Dim ProductTypesEXP As List(Of ProductTypeRecord) = ProductService.Instance.GetProductTypes("EXP", True, PackReg.Regs_CRMCustID, _ClientInfo.Entity, String.Empty, True)
            Dim ProductTypesDOM As List(Of ProductTypeRecord) = ProductService.Instance.GetProductTypes("DOM", True, PackReg.Regs_CRMCustID, _ClientInfo.Entity, String.Empty, True)
            _ProductTypes = New List(Of ProductRecord)
            Dim _ProductTypeRecord As ProductRecord

            ' A Nothing or empty EXP result is skipped, so the list may hold only DOM types, or be
            ' empty while the call still reports success.
            If (ProductTypesEXP IsNot Nothing AndAlso ProductTypesEXP.Count > 0) Then
              For Each ProductTypeEXP As ProductTypeRecord In ProductTypesEXP
                _ProductTypeRecord = New ProductRecord()
                _ProductTypeRecord.ID = ProductTypeEXP.ID
                ' Export types count as dutiable when their code is EPX after trimming and
                ' upper-casing, whatever the record's own flag. For example, a code of " epx "
                ' with Dutiable False gives True. A Nothing code throws here and ends in the
                ' Catch.
                _ProductTypeRecord.Dutiable = ((ProductTypeEXP.ProductType1.Trim().ToUpper() = "EPX") OrElse ProductTypeEXP.Dutiable)
                _ProductTypeRecord.Product_Code = ProductTypeEXP.ProductType1
                _ProductTypeRecord.Product_Name = ProductTypeEXP.CustomerDescription
                _ProductTypeRecord.Product_Description = ProductTypeEXP.Description
                _ProductTypeRecord.ProductGroup_Code = ProductTypeEXP.ProductGroup
                _ProductTypes.Add(_ProductTypeRecord)
              Next
            End If

            ' Domestic types copy the Dutiable flag unchanged; there is no code-based override as
            ' in the EXP loop.
            If (ProductTypesDOM IsNot Nothing AndAlso ProductTypesDOM.Count > 0) Then
              For Each ProductTypeDOM As ProductTypeRecord In ProductTypesDOM
                _ProductTypeRecord = New ProductRecord()
                _ProductTypeRecord.ID = ProductTypeDOM.ID
                _ProductTypeRecord.Dutiable = ProductTypeDOM.Dutiable
                _ProductTypeRecord.Product_Code = ProductTypeDOM.ProductType1
                _ProductTypeRecord.Product_Name = ProductTypeDOM.CustomerDescription
                _ProductTypeRecord.Product_Description = ProductTypeDOM.Description
                _ProductTypeRecord.ProductGroup_Code = ProductTypeDOM.ProductGroup
                _ProductTypes.Add(_ProductTypeRecord)
              Next
            End If

            'Getting Service
            Dim ProductServicesEXP As List(Of ProductServiceRecord) = ProductService.Instance.GetProductServices("EXP", True, PackReg.Regs_CRMCustID, _ClientInfo.Entity, String.Empty, True)
            Dim ProductServicesDOM As List(Of ProductServiceRecord) = ProductService.Instance.GetProductServices("DOM", True, PackReg.Regs_CRMCustID, _ClientInfo.Entity, String.Empty, True)
            ' We need to reorder services based on GB Set up order

            _ProductServices = New List(Of ServiceRecord)
            ' A Nothing or empty EXP list adds nothing. Otherwise the services are reordered
            ' against the customized rows, or, when there are no rows at all, copied in the order
            ' received.
            If (ProductServicesEXP IsNot Nothing AndAlso ProductServicesEXP.Count > 0) Then
              If ctsCustomizedServices IsNot Nothing AndAlso ctsCustomizedServices.Count > 0 Then
                ' Only EXP rows are used, sorted by ServiceOrder. If every customized row is a DOM
                ' row, this list is empty, the join below yields nothing, and every EXP service
                ' falls through to OtherEXPServices in received order.
                Dim EXPCustomizedServices = (From _CTSCustomizedService
                                             In ctsCustomizedServices
                                             Where _CTSCustomizedService.Prod_GroupCode = "EXP"
                                             Order By _CTSCustomizedService.ServiceOrder
                                             Select _CTSCustomizedService.Prod_ServiceCode,
                                                    _CTSCustomizedService.ServiceOrder).ToList()

                ' Flat list of the listed codes, used only to find the services that the join
                ' below leaves out.
                Dim EXPServiceCodes As List(Of String) = (From o In EXPCustomizedServices
                                                          Select o.Prod_ServiceCode).ToList()

                ' The join keeps only services whose Service code matches a customized row and
                ' sorts them by that row's ServiceOrder. Example: rows B with order 1 and A with
                ' order 2, and received services A, B, C, give B, A here, while C goes to
                ' OtherEXPServices.
                Dim OrderedEXPServices As List(Of ProductServiceRecord) = (From _ServiceEXP As ProductServiceRecord
                                                                           In ProductServicesEXP
                                                                           Join _CTSCustomizedService In EXPCustomizedServices
                                                                           On _ServiceEXP.Service Equals _CTSCustomizedService.Prod_ServiceCode
                                                                           Order By _CTSCustomizedService.ServiceOrder
                                                                           Select _ServiceEXP).ToList()

                ' Services not named in any EXP row keep their received order and are appended
                ' after the ordered ones, so none is dropped by the reordering.
                Dim OtherEXPServices As List(Of ProductServiceRecord) = (From _ServiceEXP As ProductServiceRecord
                                                                         In ProductServicesEXP
                                                                         Where Not (EXPServiceCodes.Contains(_ServiceEXP.Service))
                                                                         Select _ServiceEXP).ToList()

                ' Each conversion copies the same fields and sets CanBeCombinedWith to an empty
                ' string. All six ConvertAll blocks must be kept alike if ServiceRecord gains
                ' fields.
                _ProductServices.AddRange(OrderedEXPServices.ConvertAll(Function(o) New ServiceRecord With {.ID = o.ID,
                                                                              .Product_Group = o.ProductGroup,
                                                                              .Service = o.Service,
                                                                              .ServiceName = o.ServiceName,
                                                                              .CanBeCombinedWith = String.Empty,
                                                                              .CannotbeCombinedWSrv = o.CannotbeCombinedWSrv,
                                                                              .CannotbeCombinedWProd = o.CannotbeCombinedWProd}))

                _ProductServices.AddRange(OtherEXPServices.ConvertAll(Function(o) New ServiceRecord With {.ID = o.ID,
                                                                              .Product_Group = o.ProductGroup,
                                                                              .Service = o.Service,
                                                                              .ServiceName = o.ServiceName,
                                                                              .CanBeCombinedWith = String.Empty,
                                                                              .CannotbeCombinedWSrv = o.CannotbeCombinedWSrv,
                                                                              .CannotbeCombinedWProd = o.CannotbeCombinedWProd}))
              Else
                ' With no customized rows at all, services keep the order in which the product
                ' service returned them.
                _ProductServices.AddRange(ProductServicesEXP.ConvertAll(Function(o) New ServiceRecord With {.ID = o.ID,
                                                                              .Product_Group = o.ProductGroup,
                                                                              .Service = o.Service,
                                                                              .ServiceName = o.ServiceName,
                                                                              .CanBeCombinedWith = String.Empty,
                                                                              .CannotbeCombinedWSrv = o.CannotbeCombinedWSrv,
                                                                              .CannotbeCombinedWProd = o.CannotbeCombinedWProd}))
              End If
            End If
            ' Same steps as the EXP block, filtered on DOM rows; DOM services are appended after
            ' all EXP services.
            If (ProductServicesDOM IsNot Nothing AndAlso ProductServicesDOM.Count > 0) Then
              If ctsCustomizedServices IsNot Nothing AndAlso ctsCustomizedServices.Count > 0 Then
                Dim DOMCustomizedServices = (From _CTSCustomizedService
                                             In ctsCustomizedServices
                                             Where _CTSCustomizedService.Prod_GroupCode = "DOM"
                                             Order By _CTSCustomizedService.ServiceOrder
                                             Select _CTSCustomizedService.Prod_ServiceCode,
                                                    _CTSCustomizedService.ServiceOrder).ToList()

                Dim DOMServiceCodes As List(Of String) = (From o In DOMCustomizedServices
                                                          Select o.Prod_ServiceCode).ToList()

                Dim OrderedDOMServices As List(Of ProductServiceRecord) = (From _ServiceDOM As ProductServiceRecord
                                                                           In ProductServicesDOM
                                                                           Join _CTSCustomizedService In DOMCustomizedServices
                                                                           On _ServiceDOM.Service Equals _CTSCustomizedService.Prod_ServiceCode
                                                                           Order By _CTSCustomizedService.ServiceOrder
                                                                           Select _ServiceDOM).ToList()

                Dim OtherDOMServices As List(Of ProductServiceRecord) = (From _ServiceDOM As ProductServiceRecord
                                                                         In ProductServicesDOM
                                                                         Where Not (DOMServiceCodes.Contains(_ServiceDOM.Service))
                                                                         Select _ServiceDOM).ToList()

                _ProductServices.AddRange(OrderedDOMServices.ConvertAll(Function(o) New ServiceRecord With {.ID = o.ID,
                                                                              .Product_Group = o.ProductGroup,
                                                                              .Service = o.Service,
                                                                              .ServiceName = o.ServiceName,
                                                                              .CanBeCombinedWith = String.Empty,
                                                                              .CannotbeCombinedWSrv = o.CannotbeCombinedWSrv,
                                                                              .CannotbeCombinedWProd = o.CannotbeCombinedWProd}))

                _ProductServices.AddRange(OtherDOMServices.ConvertAll(Function(o) New ServiceRecord With {.ID = o.ID,
                                                                              .Product_Group = o.ProductGroup,
                                                                              .Service = o.Service,
                                                                              .ServiceName = o.ServiceName,
                                                                              .CanBeCombinedWith = String.Empty,
                                                                              .CannotbeCombinedWSrv = o.CannotbeCombinedWSrv,
                                                                              .CannotbeCombinedWProd = o.CannotbeCombinedWProd}))
              Else
                _ProductServices.AddRange(ProductServicesDOM.ConvertAll(Function(o) New ServiceRecord With {.ID = o.ID,
                                                                              .Product_Group = o.ProductGroup,
                                                                              .Service = o.Service,
                                                                              .ServiceName = o.ServiceName,
                                                                              .CanBeCombinedWith = String.Empty,
                                                                              .CannotbeCombinedWSrv = o.CannotbeCombinedWSrv,
                                                                              .CannotbeCombinedWProd = o.CannotbeCombinedWProd}))
              End If
            End If

            'REF: BC-1678
            If (_ClientInfo.ApplicationVersion < 6017 AndAlso _ProductServices IsNot Nothing AndAlso _ProductServices.Count > 0) Then
              ' Clients whose ApplicationVersion is below 6017 get the list without any service
              ' whose code is Shield, compared case-insensitively, so "shield" and "SHIELD" are
              ' removed too. Versions 6017 and up get the full list.
              _ProductServices = (From _ProductService As ServiceRecord In _ProductServices
                                  Where Not String.Equals(_ProductService.Service, "Shield", StringComparison.InvariantCultureIgnoreCase)).ToList()
            End If
            ' Success is set only after both groups are built; an exception before this point
            ' leaves Result False, set in the Catch.
            _CallResponse.Result = True
            _CallResponse.Description = String.Empty
          End Using
        Else
          ' Types and services stay Nothing on this path, so callers should check Result before
          ' using them.
          _CallResponse.Result = False
          _CallResponse.Description = "Cannot get the PACK registration record for GUID(" + _ClientInfo.RegistrationGuid.ToString() + ")"
        End If

      End Using

    Catch ex As Exception
      ' Only the message is logged. The exception is not rethrown, and its message becomes the
      ' response description.
      Helpers.LogExceptions(ex.Message, "GetProductTypesServices", 6)
      _CallResponse.Result = False
      _CallResponse.Description = ex.Message
    End Try

  End Sub


  ''' <summary>
  ''' No checks run here, so a missing registration or entity surfaces only during Process.
  ''' </summary>
  Protected Overrides Sub Validate()

  End Sub

  ''' <summary>
  ''' Returns the service's list unchanged, which may be Nothing or empty; the caller treats both
  ''' cases as a reason to retry with "*".
  ''' </summary>
  Private Function GetCTSCustomizedServices(ByVal Entity As String, ClientService As CoreClient(Of IClientService)) As List(Of Elsazo.AlbeRel.PackCentral.CTSCustomizedService)
    Dim searchOptions As New Elsazo.Core.SearchOptions()
    ' Two filters are passed on the same search options: Entity equal to the given value, and
    ' Prod_CustomerView equal to True.
    searchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("Entity", Elsazo.Core.FilterByOptions.FilterOperatorOptions.EqualsTo, Entity))
    searchOptions.FilterOptions.Add(New Elsazo.Core.FilterByOptions("Prod_CustomerView", Elsazo.Core.FilterByOptions.FilterOperatorOptions.EqualsTo, True))
    Dim ctsCustomizedServices As List(Of Elsazo.AlbeRel.PackCentral.CTSCustomizedService) = ClientService.Instance.SearchCTSCustomizedServices(searchOptions)
    Return ctsCustomizedServices
  End Function

#End Region


End Class
