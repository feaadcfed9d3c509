Imports System.Data.Entity
Imports Elsazo.DbModels.SysData

Partial Public Class CompanyHelper

    '' <summary>
    '' Companies an access code reaches. "*" is global access; otherwise the code is a comma list
    '' of region ids, country codes and company codes, and every company in a listed region or
    '' country, or listed itself, is allowed.
    '' </summary>
    Public Function GetAllowedCompanies(AccessCode As String) As SysAllowedEntities
        ' A blank code yields an empty SysAllowedEntities with no global access; "*" counts only
        ' when it is the whole trimmed code.
        If String.IsNullOrWhiteSpace(AccessCode) Then Return New SysAllowedEntities
        If AccessCode.Trim = "*" Then Return New SysAllowedEntities With {.GlobalAccess = True}
        Dim Companies = AllowedCompaniesQuery(AccessCode).ToList
        Return New SysAllowedEntities With {
            .EntityIds = Companies.Select(Function(o) o.Id).ToArray,
            .EntityCodes = Companies.Select(Function(o) o.Code).ToArray
        }
    End Function

    Public Async Function GetAllowedCompaniesAsync(AccessCode As String) As Task(Of SysAllowedEntities)
        If String.IsNullOrWhiteSpace(AccessCode) Then Return New SysAllowedEntities
        If AccessCode.Trim = "*" Then Return New SysAllowedEntities With {.GlobalAccess = True}
        ' The rules match the blocking version; only the query is awaited.
        Dim Companies = Await AllowedCompaniesQuery(AccessCode).ToListAsync
        Return New SysAllowedEntities With {
            .EntityIds = Companies.Select(Function(o) o.Id).ToArray,
            .EntityCodes = Companies.Select(Function(o) o.Code).ToArray
        }
    End Function

    Private Function AllowedCompaniesQuery(AccessCode As String) As IQueryable(Of SysCompanyTreeItem)
        ' Entries are trimmed and blanks dropped: " 5, US ,C01," gives "5", "US" and "C01".
        Dim Codes As List(Of String) = Split(AccessCode, ",").Select(Function(o) o.Trim).Where(Function(o) o <> "").ToList
        ' Numeric entries also stay in Codes, so "5" is tested as a company code and country code
        ' as well as a region id.
        Dim RegionIds As List(Of Integer) = Codes.Where(Function(o) IsNumeric(o)).Select(Function(o) CInt(o)).ToList
        ' A company matches if its own code, its country code or its country's region is listed; a
        ' company whose country has no region matches only by code.
        Return From _r In _dal.SysCompanies
               Where Codes.Contains(_r.Code) OrElse Codes.Contains(_r.CountryCode) OrElse
                     (_r.Country.AdministrativeRegionId.HasValue AndAlso RegionIds.Contains(_r.Country.AdministrativeRegionId.Value))
               Select New SysCompanyTreeItem With {.Id = _r.Id, .Code = _r.Code}
    End Function

End Class
