Imports System.Data.Common
Imports System.Data.Entity.Infrastructure.Interception
Imports System.Text.RegularExpressions

''' <summary>
''' For the SYSDATA database on MySQL (web.config registers it with the provider): the served EF6
''' MySQL provider writes a LIKE on a query parameter (StartsWith, Contains, EndsWith of a variable)
''' with the parameter's name inside the quoted pattern, 'p__linq__1%', so nothing matches. This puts
''' the parameter itself into the pattern: CONCAT(@p__linq__1, '%').
''' </summary>
Public Class MySqlLikeParameters
    Implements IDbCommandInterceptor

    Private Shared ReadOnly ParameterPattern As New Regex("'(%?)(p__linq__\d+)(%?)'")

    Private Shared Sub Mend(Command As DbCommand)
        Command.CommandText = ParameterPattern.Replace(Command.CommandText, "CONCAT('$1', @$2, '$3')")
    End Sub

    Public Sub ReaderExecuting(Command As DbCommand, InterceptionContext As DbCommandInterceptionContext(Of DbDataReader)) Implements IDbCommandInterceptor.ReaderExecuting
        Mend(Command)
    End Sub

    Public Sub ScalarExecuting(Command As DbCommand, InterceptionContext As DbCommandInterceptionContext(Of Object)) Implements IDbCommandInterceptor.ScalarExecuting
        Mend(Command)
    End Sub

    Public Sub NonQueryExecuting(Command As DbCommand, InterceptionContext As DbCommandInterceptionContext(Of Integer)) Implements IDbCommandInterceptor.NonQueryExecuting
        Mend(Command)
    End Sub

    Public Sub ReaderExecuted(Command As DbCommand, InterceptionContext As DbCommandInterceptionContext(Of DbDataReader)) Implements IDbCommandInterceptor.ReaderExecuted
    End Sub

    Public Sub ScalarExecuted(Command As DbCommand, InterceptionContext As DbCommandInterceptionContext(Of Object)) Implements IDbCommandInterceptor.ScalarExecuted
    End Sub

    Public Sub NonQueryExecuted(Command As DbCommand, InterceptionContext As DbCommandInterceptionContext(Of Integer)) Implements IDbCommandInterceptor.NonQueryExecuted
    End Sub

End Class
