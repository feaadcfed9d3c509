' Describes a data source by name and driver name, plus description, server and driver values
' parsed from parallel arrays of setting names and values. The constructor is private, so
' ParseForDataSourceName is the only way to create one.
Namespace Entities
Public Class DataSourceName

	#Region "Public Properties"

		Private _Name As String = String.Empty
		Public ReadOnly Property Name() As String
			Get
				Return _Name
			End Get
		End Property

		Private _DriverName As String = String.Empty
		Public ReadOnly Property DriverName() As String
			Get
				Return _DriverName
			End Get
		End Property

		Private _Description As String = String.Empty
		Public ReadOnly Property Description() As String
			Get
				Return _Description
			End Get
		End Property

		Private _ServerName As String = String.Empty
		Public ReadOnly Property ServerName() As String
			Get
				Return _ServerName
			End Get
		End Property

		Private _Driver As String = String.Empty
		Public ReadOnly Property Driver() As String
			Get
				Return _Driver
			End Get
		End Property

	#End Region

	#Region " Private Constructors "

	Private Sub New(ByVal Name As String, ByVal DriverName As String, ByVal Description As String, ByVal ServerName As String, ByVal Driver As String)
		_Name = Name
		_DriverName = DriverName
		_Description = Description
		_ServerName = ServerName
		_Driver = Driver
	End Sub

	#End Region

	#Region " Public Methods "

	Public Overrides Function ToString() As String
		Return _Name
	End Function

	''' <summary>
	''' Returns Nothing when either array is Nothing. Otherwise it always returns an instance, with
	''' empty strings for any settings not found.
	''' </summary>
	Public Shared Function ParseForDataSourceName(ByVal Name As String, ByVal DriverName As String, ByVal Elements() As String, ByVal ElementsValues() As String) As DataSourceName
		Dim result As DataSourceName = Nothing

		If ((Not Elements Is Nothing) AndAlso (Not ElementsValues Is Nothing)) Then
			Dim index As Integer = 0
			Dim description As String = String.Empty
			Dim server As String = String.Empty
			Dim driver As String = String.Empty

			' Names and values are matched by position, so ElementsValues must be at least as long
			' as Elements or indexing it throws. Keys compare case-insensitively, unknown keys are
			' skipped, and a repeated key keeps its last value. For example,
			' {"Description","Server","Port"} with {"Sales","srv1","5000"} gives description
			' "Sales", server "srv1" and an empty driver.
			For Each element As String In Elements
                Select Case element.ToLower()
                    Case "description"
                        description = ElementsValues(index)

                    Case "server"
                        server = ElementsValues(index)

                    Case "driver"
                        driver = ElementsValues(index)
                End Select

                ' The index advances for every element, including ignored ones, to stay aligned
                ' with ElementsValues.
                index += 1
			Next

			result = New DataSourceName(Name, DriverName, description, server, driver)
		End If

		Return result
	End Function

	#End Region

	#Region " Private Methods "

	#End Region

	#Region " Class Implementation "

	#End Region

End Class
End Namespace
