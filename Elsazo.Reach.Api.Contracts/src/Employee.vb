''' <summary>
''' Holds an employee's numeric ID, user ID and contact details.
''' </summary>
Public Class Employee
    Public Property EmployeeID As Integer
    Public Property UserID As String
    Public Property Email As String
    Public Property Phone As String

End Class
