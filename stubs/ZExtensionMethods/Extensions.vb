' Stand-in for the Z.ExtensionMethods library: the extension members 006 and 011 call.
Namespace Z.ExtensionMethods

    Public Module Extensions

        <Extension>
        Public Function IsNotNull(Of T)(Value As T) As Boolean
            Return Value IsNot Nothing
        End Function

        <Extension>
        Public Function IsNullOrEmpty(Value As String) As Boolean
            Return String.IsNullOrEmpty(Value)
        End Function

        <Extension>
        Public Function IsNotNullOrEmpty(Value As String) As Boolean
            Return Not String.IsNullOrEmpty(Value)
        End Function

        ''' <summary>
        ''' True for the empty string only; Nothing is not empty.
        ''' </summary>
        <Extension>
        Public Function IsEmpty(Value As String) As Boolean
            Return Value IsNot Nothing AndAlso Value.Length = 0
        End Function

        ''' <summary>
        ''' True when the text is one or more digits and nothing else.
        ''' </summary>
        <Extension>
        Public Function IsNumeric(Value As String) As Boolean
            Return Not String.IsNullOrEmpty(Value) AndAlso Value.All(Function(C) Char.IsDigit(C))
        End Function

        <Extension>
        Public Function IsValidEmail(Value As String) As Boolean
            Return Value IsNot Nothing AndAlso Regex.IsMatch(Value, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
        End Function

        <Extension>
        Public Function [In](Of T)(Value As T, ParamArray Values As T()) As Boolean
            Return Array.IndexOf(Values, Value) >= 0
        End Function

        ''' <summary>
        ''' The last Length characters, or the whole text when it is shorter.
        ''' </summary>
        <Extension>
        Public Function RightSafe(Value As String, Length As Integer) As String
            Return Value.Substring(Math.Max(0, Value.Length - Length))
        End Function

        <Extension>
        Public Function ToSingle(Value As String) As Single
            Return Convert.ToSingle(Value)
        End Function

        <Extension>
        Public Function ToDateTime(Value As String) As DateTime
            Return Convert.ToDateTime(Value)
        End Function

        ''' <summary>
        ''' The text's UTF-8 bytes in Base64.
        ''' </summary>
        <Extension>
        Public Function EncodeBase64(Value As String) As String
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(Value))
        End Function

        <Extension>
        Public Function DecodeBase64(Value As String) As String
            Return Encoding.UTF8.GetString(Convert.FromBase64String(Value))
        End Function

        ''' <summary>
        ''' The value as JSON of its declared type, as the library writes it: Nothing gives null.
        ''' </summary>
        <Extension>
        Public Function SerializeJson(Of T)(Value As T) As String
            Dim Serializer As New DataContractJsonSerializer(GetType(T))
            Using Stream As New MemoryStream()
                Serializer.WriteObject(Stream, Value)
                Return Encoding.UTF8.GetString(Stream.ToArray())
            End Using
        End Function

        <Extension>
        Public Function ToXmlDocument(Value As String) As XmlDocument
            Dim Document As New XmlDocument()
            Document.LoadXml(Value)
            Return Document
        End Function

        ''' <summary>
        ''' The text of the value, or an empty string for Nothing.
        ''' </summary>
        <Extension>
        Public Function ToStringSafe(Value As Object) As String
            Return If(Value Is Nothing, String.Empty, Value.ToString)
        End Function

        ''' <summary>
        ''' True when the text parses as a date and time in the current culture.
        ''' </summary>
        <Extension>
        Public Function IsValidDateTime(Value As String) As Boolean
            Dim Result As DateTime
            Return DateTime.TryParse(Value, Result)
        End Function

        ''' <summary>
        ''' Contains with the given comparison, e.g. OrdinalIgnoreCase.
        ''' </summary>
        <Extension>
        Public Function Contains(Value As String, Part As String, Comparison As StringComparison) As Boolean
            Return Value.IndexOf(Part, Comparison) >= 0
        End Function

        ''' <summary>
        ''' The value of the named public instance property of the object.
        ''' </summary>
        <Extension>
        Public Function GetPropertyValue(Of T)(Value As T, PropertyName As String) As Object
            Return Value.GetType.GetProperty(PropertyName).GetValue(Value, Nothing)
        End Function

        ''' <summary>
        ''' True when the text equals one of the values; IgnoreCase compares without regard to case.
        ''' </summary>
        <Extension>
        Public Function EqualsAny(Value As String, IgnoreCase As Boolean, ParamArray Values As String()) As Boolean
            Return Values.Any(Function(Other) String.Equals(Value, Other, If(IgnoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)))
        End Function

        ''' <summary>
        ''' Removes every item the predicate selects.
        ''' </summary>
        <Extension>
        Public Sub RemoveWhere(Of T)(Items As ICollection(Of T), Predicate As Func(Of T, Boolean))
            For Each Item As T In Items.Where(Predicate).ToList()
                Items.Remove(Item)
            Next
        End Sub

        ''' <summary>
        ''' The full path of the file's folder.
        ''' </summary>
        <Extension>
        Public Function GetDirectoryFullName(File As FileInfo) As String
            Return File.Directory.FullName
        End Function

        <Extension>
        Public Function GetFileNameWithoutExtension(File As FileInfo) As String
            Return Path.GetFileNameWithoutExtension(File.FullName)
        End Function

        ''' <summary>
        ''' A copy of a Serializable object and of everything it holds, through binary serialization.
        ''' </summary>
        <Extension>
        Public Function DeepClone(Of T)(Value As T) As T
            Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            Using Stream As New MemoryStream()
                Formatter.Serialize(Stream, Value)
                Stream.Position = 0
                Return CType(Formatter.Deserialize(Stream), T)
            End Using
        End Function

    End Module

End Namespace
