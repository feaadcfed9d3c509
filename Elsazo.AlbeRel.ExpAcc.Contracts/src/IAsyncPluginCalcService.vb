''' <summary>
''' Runs a calculation asynchronously; the Task itself yields no value.
''' </summary>
Public Interface IAsyncPluginCalcService
    Function Calculate(CalculateData As CalculateData) As Threading.Tasks.Task
End Interface
