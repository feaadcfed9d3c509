' Wraps an XElement so late-bound code can walk XML by name, matching child elements and
' attributes without regard to case. GetPropertyValue decides whether a match comes back as an
' empty string, one wrapper or a list of wrappers. Leaf text converts to other types through
' TryConvert or the IConvertible members, and all of them parse the element's text value. The
' string constructor strips hex character references, then loads with DTDs prohibited and no
' resolver, keeping the root element.
Imports System.Dynamic
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

Namespace Dynamic
Public Class DynamicXmlObject
	Inherits DynamicObject
	Implements IConvertible

	Private _XElement As XElement = Nothing

	Public ReadOnly Property InnerXml() As String
		Get
			Dim Builder As New StringBuilder
			' Joins each child node's markup or text, so the result omits the element's own tags.
			_XElement.Nodes.ToList.ForEach(Sub(Record) Builder.Append(Record.ToString))
			Return Builder.ToString
		End Get
	End Property

	Public ReadOnly Property OuterXml() As String
		Get
			Return _XElement.ToString
		End Get
	End Property

	Public Sub New(ByVal XElement As XElement)
		If XElement Is Nothing Then
			Throw New NullReferenceException("Argument XElement is nothing.")
		End If
		_XElement = XElement
	End Sub

	Public Sub New(ByVal XmlString As String)
		If String.IsNullOrEmpty(XmlString) Then
			Throw New ArgumentException("XmlString is empty.")
		End If
		' Removes "&#x" followed by any run of hex digits (either case), a ';' and a '^', in
		' that order. For example, "&#x1F;" is removed whole.
		Dim Pattern As String = "&#x([0-9A-Fa-f]*[;]?[\^]?)"
		Dim Expression As New Regex(Pattern)
		Dim CleanXml As String = Expression.Replace(XmlString, "")
		' Prohibiting DTDs and clearing the resolver keeps the reader from processing document
		' type declarations or fetching external resources. IgnoreWhitespace drops whitespace-only
		' text nodes from the tree.
		Dim Settings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing, .IgnoreWhitespace = True}
		Using Reader As New StringReader(CleanXml)
			Using SafeReader As XmlReader = XmlReader.Create(Reader, Settings)
				Dim Document As XDocument = XDocument.Load(SafeReader)
				_XElement = Document.Elements.First
			End Using
		End Using
	End Sub

	Protected Sub New()
	End Sub

	Public Overrides Function GetDynamicMemberNames() As IEnumerable(Of String)
		' Union removes exact duplicates between element and attribute names, and the final
		' Distinct also folds names that differ only in case, so Item and ITEM are listed once.
		Return _XElement.Elements.Select(Function(_Element) _Element.Name.LocalName).
			Union(_XElement.Attributes.Select(Function(_Attribute) _Attribute.Name.LocalName)).
			OrderBy(Function(_Name) _Name).
			Distinct(StringComparer.CurrentCultureIgnoreCase)
	End Function

	Public Overrides Function TryGetMember(ByVal Binder As GetMemberBinder, ByRef Result As Object) As Boolean
		' GetPropertyValue sets a non-Nothing value on every branch and returns an empty string
		' for unknown names, so this returns True and a missing member reads as an empty string.
		Result = GetPropertyValue(Binder.Name)
		If Result IsNot Nothing Then
			Return True
		End If
		Return False
	End Function

	Public Function GetPropertyValue(ByVal PropertyName As String) As Object
		Dim UpperPropertyName As String = PropertyName.ToUpper
		' Count, in any case, returns 1 without looking at children. A single wrapper then answers
		' Count like a one-item list, but a child or attribute named Count can't be read here.
		If UpperPropertyName = "COUNT" Then
			Return 1
		End If

		Dim Value As Object = Nothing
		' Each matching attribute becomes a new element holding its value, so attributes and
		' elements share the logic below. For <Order id="7"><Id>8</Id></Order>, reading Id finds
		' two matches and returns a list of two wrappers, elements first.
		Dim Matches As IEnumerable(Of XElement) = _XElement.Elements.Where(Function(_Element) _Element.Name.LocalName.ToUpper = UpperPropertyName).
			Union(_XElement.Attributes.Where(Function(_Attribute) _Attribute.Name.LocalName.ToUpper = UpperPropertyName).
				Select(Function(_Attribute)
						   Dim AttributeElement As New XElement(PropertyName)
						   AttributeElement.Add(_Attribute.Value)
						   Return AttributeElement
					   End Function)).ToList

		Select Case Matches.Count
			Case 0
				Return String.Empty
			Case 1
				If Matches.ElementAtOrDefault(0).HasElements Then
					Dim DistinctNames As List(Of String) = Matches.ElementAtOrDefault(0).Elements.Select(Function(_Element) _Element.Name.LocalName).ToList.Distinct.ToList
					Dim Names As List(Of String) = Matches.ElementAtOrDefault(0).Elements.Select(Function(_Element) _Element.Name.LocalName).ToList
					' For <Items><Item>a</Item><Item>b</Item></Items>, reading Items gives one
					' distinct name and two children, so it returns a list of two Item wrappers.
					' With a single Item it returns a wrapper of Items itself. Children with mixed
					' names also return the parent wrapper.
					If DistinctNames.Count = 1 Then
						If Names.Count = 1 Then
							Value = New DynamicXmlObject(Matches.ElementAtOrDefault(0))
						Else
							Value = Matches.ElementAtOrDefault(0).Elements.Select(Function(_Element) New DynamicXmlObject(_Element)).ToList
						End If
					Else
						Value = New DynamicXmlObject(Matches.ElementAtOrDefault(0))
					End If
				ElseIf String.IsNullOrEmpty(Matches.ElementAtOrDefault(0).Value) Then
					Value = String.Empty
				Else
					Value = New DynamicXmlObject(Matches.ElementAtOrDefault(0))
				End If
			Case Else
				Value = Matches.Select(Function(_Element) New DynamicXmlObject(_Element)).ToList
		End Select

		Return Value
	End Function

	Public Overrides Function ToString() As String
		' Value concatenates the text of all descendants, so for an element with children this is
		' joined text, not markup.
		Return _XElement.Value
	End Function

	Public Overrides Function TryConvert(ByVal Binder As ConvertBinder, ByRef Result As Object) As Boolean
		If Binder.Type Is GetType(String) Then
			Result = ToString()
			Return True
		End If

		' Only leaf elements without attributes try converting their text. If conversion throws,
		' control falls to the base method, which reports failure so the binder raises its own
		' conversion error.
		If _XElement.Elements.Count = 0 AndAlso _XElement.Attributes.Count = 0 Then
			Try
				Result = CTypeDynamic(_XElement.Value, Binder.Type)
				Return True
			Catch ex As Exception
			End Try
		End If

		Return MyBase.TryConvert(Binder, Result)
	End Function

	Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
		Return TypeCode.String
	End Function

	Public Function ToBoolean(ByVal provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
		Return Convert.ToBoolean(_XElement.Value, provider)
	End Function

	Public Function ToByte(ByVal provider As IFormatProvider) As Byte Implements IConvertible.ToByte
		Return Convert.ToByte(_XElement.Value, provider)
	End Function

	Public Function ToChar(ByVal provider As IFormatProvider) As Char Implements IConvertible.ToChar
		' Convert.ToChar needs text of exactly one character, and the provider isn't passed on.
		Return Convert.ToChar(_XElement.Value)
	End Function

	Public Function ToDateTime(ByVal provider As IFormatProvider) As Date Implements IConvertible.ToDateTime
		Return Convert.ToDateTime(_XElement.Value, provider)
	End Function

	Public Function ToDecimal(ByVal provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
		Return Convert.ToDecimal(_XElement.Value, provider)
	End Function

	Public Function ToDouble(ByVal provider As IFormatProvider) As Double Implements IConvertible.ToDouble
		Return Convert.ToDouble(_XElement.Value, provider)
	End Function

	Public Function ToInt16(ByVal provider As IFormatProvider) As Short Implements IConvertible.ToInt16
		Return Convert.ToInt16(_XElement.Value, provider)
	End Function

	Public Function ToInt32(ByVal provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
		Return Convert.ToInt32(_XElement.Value, provider)
	End Function

	Public Function ToInt64(ByVal provider As IFormatProvider) As Long Implements IConvertible.ToInt64
		Return Convert.ToInt64(_XElement.Value, provider)
	End Function

	Public Function ToSByte(ByVal provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
		Return Convert.ToSByte(_XElement.Value, provider)
	End Function

	Public Function ToSingle(ByVal provider As IFormatProvider) As Single Implements IConvertible.ToSingle
		Return Convert.ToSingle(_XElement.Value, provider)
	End Function

	Public Overloads Function ToString(ByVal provider As IFormatProvider) As String Implements IConvertible.ToString
		Return ToString()
	End Function

	Public Function ToType(ByVal conversionType As Type, ByVal provider As IFormatProvider) As Object Implements IConvertible.ToType
		' Like the other IConvertible members, this converts the element's text value.
		Return Convert.ChangeType(_XElement.Value, conversionType, provider)
	End Function

	Public Function ToUInt16(ByVal provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
		Return Convert.ToUInt16(_XElement.Value, provider)
	End Function

	Public Function ToUInt32(ByVal provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
		Return Convert.ToUInt32(_XElement.Value, provider)
	End Function

	Public Function ToUInt64(ByVal provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
		Return Convert.ToUInt64(_XElement.Value, provider)
	End Function

End Class
End Namespace
