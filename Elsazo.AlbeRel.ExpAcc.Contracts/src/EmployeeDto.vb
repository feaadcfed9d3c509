''' <summary>
''' A user of an entity, as IEntitiesUserSettingsService.SearchUsers returns it. No caller reads a member of it yet.
''' </summary>
Public Class EmployeeDto
End Class
