Imports Microsoft.Win32
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic


<Obsolete()> _
Public MustInherit Class BaseComClass

	Private _RegKey As RegistryKey

	''' <summary>
	''' Keys are opened under HKEY_LOCAL_MACHINE. Callers pass only the part after this root.
	''' </summary>
	Private Const _RegRoot = "SOFTWARE\ElsazoFramework\Proxy\"

	''' <summary>
	''' Create empty class
	''' </summary>
	''' <remarks></remarks>
	Public Sub New()

	End Sub

	''' <summary>
	''' Create Class and translate static key into actual proxy purpose
	''' </summary>
	''' <param name="RegistryKey">Literal string key, not the actual full key path, just what went between the \ElsazoFramework\Proxy\</param>
	''' <remarks></remarks>
	Public Sub New(ByVal RegistryKey As String)
		Me.New()
		'Setup Registry information... In case of some kind of settings are needed
		_RegKey = Registry.LocalMachine.OpenSubKey(_RegRoot & RegistryKey)
	End Sub


	''' <summary>
	''' Opens the key read-only and reads its unnamed default value. DefaultValue comes back
	''' when the key or that value is missing. This replaces any key the constructor opened.
	''' </summary>
	Protected Function GetRegSetting(ByVal ProxyRegistryKey As String, Optional ByVal DefaultValue As String = "")
		If _RegKey IsNot Nothing Then _RegKey.Close()
		_RegKey = Registry.LocalMachine.OpenSubKey(_RegRoot & ProxyRegistryKey, False)
		If _RegKey Is Nothing Then Return DefaultValue
		Return _RegKey.GetValue("", DefaultValue)
	End Function

	''' <summary>
	''' Looks only at assemblies already loaded in this AppDomain and never loads one. The first
	''' match wins, and Nothing lets normal resolution fail.
	''' </summary>
	Private Shared Function Resolve(ByVal sender As Object, ByVal args As ResolveEventArgs) As System.Reflection.Assembly

		Dim Loaded As Assembly() = AppDomain.CurrentDomain.GetAssemblies()

		'Name could be something like System.Xml or it may be full name like System.Data.OracleClient, Version=2.0.3600.0, Culture=neutral, PublicKeyToken=89845dcd8080cc91"

		If args.Name.Contains(",") Then
			'full name given, full name vars..
			For i As Integer = 0 To Loaded.Length - 1
				' A full name must match version, culture and key token, ignoring case.
				If Loaded(i).FullName.Equals(args.Name, StringComparison.InvariantCultureIgnoreCase) Then
					'matching assembly. Public Key and all..
					Resolve = Loaded(i)
					Exit Function
				End If
			Next i
		Else
			'Partial name given.
			For i As Integer = 0 To Loaded.Length - 1
				' A simple name matches any loaded version.
				If Loaded(i).GetName.Name.Equals(args.Name, StringComparison.InvariantCultureIgnoreCase) Then
					'matching assembly name... close enough for partial name matching
					Resolve = Loaded(i)
					Exit Function
				End If
			Next i
		End If

		Resolve = Nothing

	End Function

	''' <summary>
	''' Do UNSAFE (olypic x-country style) COM calls into an SOLIDARITY window server.
	''' </summary>
	''' <param name="SoapXmlData">Fully Enveloped Soap call (e.g. all other tags)</param>
	''' <param name="ServiceURL">Full url of solidarity windows service to call</param>
	''' <param name="ContractName">"Interface/Contract name to call. E.G. ITimeService"</param>
	''' <param name="MethodName">Actual method to execute and return result from</param>
	''' <returns>Soap Result as XML</returns>
	''' <remarks>Returns the document element containing the root element of the soap return data</remarks>
	Public Function SendSoapCall(ByVal SoapXmlData As String, ByVal ServiceURL As String, ByVal ContractName As String, ByVal MethodName As String)

		Dim SoapXML As New XmlDocument
		Dim cRequest As Object, cResponse As String

		SoapXML.XmlResolver = Nothing

		' This is a late-bound COM object, so the calls below are checked only at run time and
		' MSXML must be registered.
		cRequest = CreateObject("MSXML2.ServerXMLHTTP")

		With cRequest
			' False makes the call synchronous, so send blocks until the reply arrives.
			.open("POST", ServiceURL, False)
			.setRequestHeader("Content-Type", "text/xml; charset=utf-8")
			.setRequestHeader("SOAPAction", "http://tempuri.org/" & ContractName & "/" & MethodName)
			' Malformed input throws here, before anything is sent.
			SoapXML.LoadXml(SoapXmlData)
			.send(SoapXML.OuterXml)
			' The HTTP status is not checked. Any body goes to the parser, and a non-XML body
			' throws there.
			cResponse = .responseText
		End With


		' Returns the response's root element, the envelope itself.
		Return LoadXMLDocument(cResponse).documentElement()

	End Function

	Private Function LoadXMLDocument(ByVal Data As String)
		' used by SendSOAPCall method

		Dim Stream As Object

		Stream = CreateObject("MSXML2.DOMDocument")

		Stream.async = False
		Stream.resolveExternals = False
		Stream.loadXML(Data)

		' The message quotes 10 characters starting 5 before the error position, e.g. position
		' 20 shows Mid(Data, 15, 10).
		If Stream.parseError.errorCode <> 0 Then Throw New Exception("XML Parsing Error at position (" & Stream.parseError.filepos & ", """ & Mid(Data, CInt(IIf(Stream.parseError.filepos > 5, Stream.parseError.filepos - 5, 1)), 10) & """): " & Stream.parseError.errorCode & ", " & Stream.parseError.reason)

		LoadXMLDocument = Stream

	End Function

	''' <summary>
	''' A missing node gives DefaultValue, but empty text gives Nothing.
	''' </summary>
	Public Function GetNodeTextValue(ByVal NodeName As Object, Optional ByVal FieldSize As Int64 = 0, Optional ByVal DefaultValue As String = Nothing) As String
		If NodeName IsNot Nothing Then
			GetNodeTextValue = Null2EmptyString(NodeName.Text)
		Else
			GetNodeTextValue = DefaultValue
		End If
	End Function

	Public Function Null2EmptyString(ByVal Data As String) As String

		' Null and empty both become Nothing. Any other string comes back unchanged.
		Return IIf(String.IsNullOrEmpty(Data), Nothing, Data)

	End Function


	Public Function Null2Value(ByVal Data As String, ByVal ReplacingValue As String) As String

		Return IIf(String.IsNullOrEmpty(Data), ReplacingValue, Data)

	End Function

	''' <summary>
	''' Get a date field from the XPath node text value
	''' </summary>
	''' <param name="NodeName">Name of the XpathNode to look up</param>
	''' <returns>BizTalk DateXML Field or Null</returns>
	''' <remarks></remarks>
	Public Function GetNodeDateValue(ByVal NodeName As Object) As String

		' A parsed date is turned into text with the current culture. Anything unparsable
		' gives Nothing.
		If NodeName IsNot Nothing Then
			GetNodeDateValue = Null2EmptyString(ResolveBizTalkDateFormat(NodeName.Text))
		Else
			GetNodeDateValue = Nothing
		End If

	End Function


	''' <summary>
	''' Get a numeric field from the XPath node text value
	''' </summary>
	''' <param name="NodeName">Name of the XpathNode to look up</param>
	''' <returns>Numeric string representation of the XPathNodes Text content</returns>
	''' <remarks></remarks>
	Public Function GetNodeNumericValue(ByVal NodeName As Object) As String

		If NodeName IsNot Nothing Then
			' IsNumeric follows the current culture. A missing node or non-numeric text gives
			' "0".
			If Not IsNumeric(Trim(NodeName.Text)) Then
				GetNodeNumericValue = 0
			Else
				GetNodeNumericValue = Trim(NodeName.Text)
			End If
		Else
			GetNodeNumericValue = 0
		End If

	End Function


	''' <summary>
	''' Return date time value setting for a given  XML BizTalk date field 
	''' </summary>
	''' <param name="DateString">BT based dateTime or Date value</param>
	''' <returns>Date (without the time) from a BizTalk type date string</returns>
	''' <remarks>Returns null on error detection, since I don't know what else to do with it.</remarks>
	Public Function ResolveBizTalkDateFormat(ByVal DateString As String, Optional ByVal DateFormat As String = Nothing)

		' Takes "yyyy-MM-ddThh:mm…" and keeps only the date, hours and minutes.
		' "2005-12-14T07:30:00" gives 14 Dec 2005 07:30. Input with no "T" gives Nothing.
		Dim Parts() As String
		Dim ReturnDate As Date

		'We found a biz talk file, use our specific algorithm
		Parts = Split(DateString, "T")
		'If we have upper bound of greater than 0... (e.g., a second subscript)
		If UBound(Parts) > 0 Then
			'If the first and second subscripts are potential dates..
			If IsDate(Parts(0)) And Len(Parts(1)) > 4 Then
				'"2005-12-14-07:00"
				'RAW timezone information. UniversalTime [Plus or Minus Hours Dif]
				ReturnDate = DateSerial(CInt(Parts(0).Substring(0, 4)), CInt(Mid(Parts(0), 6, 2)), CInt(Mid(Parts(0), 9, 2)))
				' The first five characters after "T" must read as a time.
				If IsDate(Mid(Parts(1), 1, 5)) Then
					' '"2005-12-14" " + "07:00"
					ReturnDate = DateAdd("h", CDbl(Parts(1).Substring(0, 2)), ReturnDate)
					' Reads the minutes after "hh:". "07:30" adds 30.
					ReturnDate = DateAdd("n", CDbl(Parts(1).Substring(3, 2)), ReturnDate)
					' The date becomes text in DateFormat and is read back as a Date, so parts
					' the format leaves out are lost.
					If Len(DateFormat) Then ReturnDate = Format(ReturnDate, DateFormat)
					Return ReturnDate
				Else
					'Does not compute sorry.
					Return Nothing
				End If
			Else
				Return Nothing
			End If
		Else
			Return Nothing
		End If

	End Function

End Class
