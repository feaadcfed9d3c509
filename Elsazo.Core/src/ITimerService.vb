' Contracts for a run entry point, either synchronous or cancellable asynchronous.
Imports System.Threading
Imports System.Threading.Tasks

Public Interface ITimerServiceAsync
Function Run(ByVal CancellationToken As CancellationToken) As Task
End Interface

Public Interface ITimerService
Sub Run()
End Interface
