' Carries one user's settings for this area of the system: a product group, a set of Boolean
' capability flags, a default charge code and audit fields. Each flag defaults to False, so a
' capability is off unless it is set explicitly. ModifiedDate is nullable and stays empty until a
' change is recorded.
Imports Elsazo.AlbeRel.ExpAcc.Contracts.Entities
Public Class ExpAccUser
    Public Property GUID As Guid
    Public Property UserLoginName As String
    Public Property ProductGroup As String
    Public Property CanSave As Boolean
    Public Property CanCalculate As Boolean
    Public Property CanVoid As Boolean
    Public Property CanSettle As Boolean
    Public Property CanCancel As Boolean
    Public Property CanDue As Boolean
    Public Property CanIdentify As Boolean
    Public Property CanApplyRateSheet As Boolean
    Public Property CanChangeAccount As Boolean
    Public Property CanTransfer As Boolean
    Public Property CanApporveCCAccounts As Boolean
    Public Property CanApproveThirdpartyAccounts As Boolean
    Public Property DefaultChargeCode As String
    Public Property CreatedBy As String
    Public Property ModifiedBy As String
    Public Property ModifiedDate As Nullable(Of Date)
    Public Property TS As Date
    ''' <summary>
    ''' Declared only as an interface, so it stays Nothing unless a caller assigns a concrete
    ''' collection.
    ''' </summary>
    Public Property UsersChargeCodes As ICollection(Of UserChargesCode)
    Public Property CanModifyAccountDetails As Boolean

End Class
