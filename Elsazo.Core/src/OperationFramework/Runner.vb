' Runs operation types uniformly. Runner.Run checks that TOperation implements IOperation, or
' IOperation(Of T) for the data's runtime type. It then creates the operation, gives it an empty
' status, the type's logger and the current call context, and calls Execute. Failures are logged
' and/or rethrown as ExceptionsOption says. LibRunner prepares one operation the same way and
' evaluates expressions against it.
Namespace OperationFramework
    Public Class Runner
        ''' <summary>
        ''' Private constructor: Runner is used only through its shared members.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Shared Sub Run(Of TOperation As {New, Class, IOperation})(Optional ByVal ExceptionsOption As ExceptionsOption = Elsazo.Core.OperationFramework.ExceptionsOption.ThrowAndLog)
            ' Passing Nothing makes the other overload take the data-less IOperation path.
            Run(Of TOperation)(Nothing, ExceptionsOption)
        End Sub
        Public Shared Sub Run(Of TOperation As {New, Class})(ByVal Data As Object, Optional ByVal ExceptionsOption As ExceptionsOption = Elsazo.Core.OperationFramework.ExceptionsOption.ThrowAndLog)

            Dim Logger As ILogger = CoreLogger.Get(GetType(TOperation))
            ' Operation is typed Object, so the member calls below are late-bound and resolved at
            ' run time.
            Dim Operation As Object = Nothing

            Try
                If (Data Is Nothing) Then
                    If Not GetType(IOperation).IsAssignableFrom(GetType(TOperation)) Then Throw New InvalidOperationImplementationOrDataType
                Else
                    ' The interface is built from Data's runtime type, so a String payload
                    ' requires TOperation to implement IOperation(Of String). A mismatch throws
                    ' inside the Try and is logged like any other failure.
                    If Not GetType(IOperation(Of )).MakeGenericType(Data.GetType).IsAssignableFrom(GetType(TOperation)) Then Throw New InvalidOperationImplementationOrDataType
                End If

                Operation = Activator.CreateInstance(Of TOperation)
                Operation.ExecutionStatus = String.Empty
                Operation.Logger = Logger
                Operation.CallContext = CallContext.Current

                If Data Is Nothing Then
                    Operation.Execute(ExceptionsOption)
                Else
                    Operation.Execute(Data, ExceptionsOption)
                End If
            Catch ex As Exception

                Dim Status As String = "Operation Construction: " & GetType(TOperation).FullName
                ' Before creation the status names the operation type; once the instance exists,
                ' its ExecutionStatus (reset to empty before Execute) is logged instead.
                If Not Operation Is Nothing Then Status = Operation.ExecutionStatus

                ' LogOnly and ThrowAndLog log a warning; ThrowOnly and ThrowAndLog rethrow, so
                ' ThrowAndLog does both.
                If ExceptionsOption = Elsazo.Core.OperationFramework.ExceptionsOption.LogOnly Or ExceptionsOption = Elsazo.Core.OperationFramework.ExceptionsOption.ThrowAndLog Then
                    Dim actionLog As New ActionLog("OpFramework", CallContext.Current)
                    actionLog.ActionName = "Execute"
                    actionLog.Message = Status
                    Logger.Warn(actionLog, ex)
                End If

                If ExceptionsOption = Elsazo.Core.OperationFramework.ExceptionsOption.ThrowOnly Or ExceptionsOption = Elsazo.Core.OperationFramework.ExceptionsOption.ThrowAndLog Then Throw ex
            End Try

        End Sub

    End Class

    Public Class LibRunner(Of TOperation As {IOperationLib})
        Private _op As TOperation

        Public Sub New()
            Dim _logger As ILogger = CoreLogger.Get(GetType(TOperation))
            ' One instance is created per LibRunner and reused by every Run call.
            _op = Activator.CreateInstance(Of TOperation)
            _op.ExecutionStatus = String.Empty
            _op.Logger = _logger
            _op.CallContext = CallContext.Current
        End Sub

        Public Sub Run(ByVal command As Expressions.Expression(Of Action(Of TOperation)))

        End Sub

        Public Function Run(Of TReturnValue)(ByVal command As Expressions.Expression(Of Func(Of TOperation, TReturnValue))) As TReturnValue

            Dim returnValue As TReturnValue
            Try
                ' The expression is compiled anew on each call, then invoked with the shared
                ' instance.
                returnValue = command.Compile()(_op)
            Catch ex As Exception
                Throw
            End Try
            Return returnValue

        End Function
    End Class
End Namespace
