' Declares the Models Entity Framework context, a partial class deriving from DbContext and
' implementing IAuditTrailable, plus three plain record classes that only carry data.
Imports System
Imports System.Data.Entity
Imports System.Diagnostics.CodeAnalysis
Imports System.Data.Entity.Infrastructure
Imports System.ComponentModel.DataAnnotations.Schema
Imports Elsazo.Core
Imports Elsazo.DbModels.SysData

Partial Public Class Models

	Inherits DbContext
	Implements Global.Elsazo.Core.Dal.IAuditTrailable

End Class


''' <summary>
''' Every value here, parsed parts and ErrorDescription included, is a String, so callers must
''' handle Nothing or empty values themselves.
''' </summary>
Public Class PhoneNumberResolveData
	Public Property PhoneNumber As String
	Public Property CountryCode As String
	Public Property ParsedPhoneNumber As String
	Public Property ErrorDescription As String
	Public Property ParsedPhoneType As String
	Public Property ParsedLocation As String
	Public Property ParsedCountryNumber As String
	Public Property ParsedNumberShort As String
	Public Property ParsedAreaCode As String
	Public Property ParsedRegistrar As String
End Class
''' <summary>
''' Pairs a Name with a Long CurrentID, and nothing here changes or checks that value.
''' </summary>
Public Class SystemTableId
	Public Property Name As String
	Public Property CurrentID As Long
End Class
''' <summary>
''' OldData and NewData are plain strings, and nothing here sets the kind or time zone of TS.
''' </summary>
Public Class AuditTrail
	Public Property ID As Long
	Public Property EntityName As String
	Public Property EntityKey As String
	Public Property UserId As String
	Public Property Action As String
	Public Property OldData As String
	Public Property NewData As String
	Public Property TS As DateTime
End Class
