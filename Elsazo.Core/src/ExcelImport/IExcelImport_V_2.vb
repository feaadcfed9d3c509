' Service contract for submitting one import payload as a string. The ByRef arguments let the
' service hand back an error description, row number, field name and value alongside the Boolean
' result.
Imports System.ServiceModel
Imports System.ServiceModel.Web

Namespace ExcelImport
<ServiceContract()>
Public Interface IExcelImport_V_2
    <OperationContract()>
    Function Submit(
                    ByVal Data As String,
                    ByRef ErrorDescription As String,
                    ByRef RowNumber As Integer,
                    ByRef FieldName As String,
                    ByRef FieldValue As String
                    ) As Boolean
End Interface
End Namespace
