' Reads delimited or fixed-width text from an in-memory string with TextFieldParser and yields
' each record as a DynamicCsvObject, serving as both the sequence and its own enumerator. The
' constructor checks its arguments and stores them, then Init builds the parser and a map from
' column name to column index that every row object shares. Without a header, the first record is
' read only to count the columns, and the parser is rebuilt so that record is also returned as
' data. GetEnumerator returns this same instance, so overlapping enumerations share one cursor.
Option Explicit On
Option Strict On

Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Namespace Dynamic

    Partial Public Class DynamicCsvEnumerator
        Implements IEnumerator(Of Object), IEnumerable(Of Object), IDisposable

        ''' <summary>
        ''' Reader over _FileContents; a new one is created each time Init runs.
        ''' </summary>
        Private _StringReader As StringReader = Nothing

        Private _TextFieldParser As TextFieldParser
        ''' <summary>
        ''' Maps an upper-cased column name to its zero-based index. For the header "First
        ''' Name,Last_Name" used as properties this gives FIRSTNAME→0 and LASTNAME→1; otherwise it
        ''' gives FIELD_0→0 and FIELD_1→1.
        ''' </summary>
        Private _FieldNames As Dictionary(Of String, Integer) = Nothing
        Private _CurrentRow As DynamicCsvObject = Nothing

        Private _FileContents As String = String.Empty
        Private _HasHeader As Boolean = False
        Private _FileType As FileTypeEnum = Nothing
        Private _Delimiter As String = String.Empty
        Private _FieldsEnclosedInQuotes As Boolean = False
        Private _FieldsWidths() As Integer = Nothing
        Private _ConsiderColumnHeadersAsProperties As Boolean = False

        Public Sub New(ByVal FileContents As String, ByVal HasHeader As Boolean, ByVal FileType As FileTypeEnum,
                       ByVal Delimiter As String, ByVal FieldsEnclosedInQuotes As Boolean, ByVal FieldsWidths() As Integer,
                       ByVal ConsiderColumnHeadersAsProperties As Boolean)

            ' Null or empty content is rejected before the file type is looked at.
            If String.IsNullOrEmpty(FileContents) Then
                Throw New ArgumentException("The provided content is empty")
            End If

            SetValues(FileContents, HasHeader, FileType, Delimiter, FieldsEnclosedInQuotes, FieldsWidths,
                      ConsiderColumnHeadersAsProperties)

        End Sub

        Protected Sub New()

        End Sub

        Private Sub SetValues(ByVal FileContents As String, ByVal HasHeader As Boolean, ByVal FileType As FileTypeEnum,
                              ByVal Delimiter As String, ByVal FieldsEnclosedInQuotes As Boolean,
                              ByVal FieldsWidths() As Integer, ByVal ConsiderColumnHeadersAsProperties As Boolean)

            ' Only the argument that the chosen file type needs is required; the other one is
            ' stored but ignored.
            Select Case FileType

                Case FileTypeEnum.FixedWidth

                    If FieldsWidths Is Nothing OrElse FieldsWidths.Length = 0 Then
                        Throw New ArgumentException("For Fixed Width Files, the Field Widths array should be specified")
                    End If

                Case FileTypeEnum.Delimited

                    If String.IsNullOrEmpty(Delimiter) Then
                        Throw New ArgumentException("For Delimited Files, the Delimiter argument should be specified")
                    End If

            End Select

            _FileContents = FileContents
            _HasHeader = HasHeader
            _FileType = FileType
            _Delimiter = Delimiter
            _FieldsEnclosedInQuotes = FieldsEnclosedInQuotes
            _FieldsWidths = FieldsWidths
            _ConsiderColumnHeadersAsProperties = ConsiderColumnHeadersAsProperties

            Init()

        End Sub

        Private Sub Init()

            _FieldNames = New Dictionary(Of String, Integer)
            _StringReader = New StringReader(_FileContents)
            _TextFieldParser = New TextFieldParser(_StringReader)

            ' Whitespace around each field is trimmed, and quoted fields may contain the
            ' delimiter.
            _TextFieldParser.TrimWhiteSpace = True
            _TextFieldParser.HasFieldsEnclosedInQuotes = _FieldsEnclosedInQuotes

            Select Case _FileType

                Case FileTypeEnum.FixedWidth

                    _TextFieldParser.FieldWidths = _FieldsWidths
                    _TextFieldParser.TextFieldType = FieldType.FixedWidth

                Case FileTypeEnum.Delimited

                    _TextFieldParser.Delimiters = New String() {_Delimiter}
                    _TextFieldParser.TextFieldType = FieldType.Delimited

            End Select

            'assuming the first row are headers
            If _HasHeader Then

                'get field names
                Dim FieldNames() As String = _TextFieldParser.ReadFields

                For I As Integer = 0 To FieldNames.Length - 1

                    If _ConsiderColumnHeadersAsProperties Then
                        ' Two headers that clean to the same name make Dictionary.Add throw; for
                        ' example, "First Name" and "First_Name" both become FIRSTNAME.
                        _FieldNames.Add(GetSafeFieldName(FieldNames(I)), I)
                    Else
                        ' Without property names, the header row is still consumed, but the
                        ' columns are named by position.
                        _FieldNames.Add(("Field_" & I.ToString).ToUpperInvariant, I)
                    End If

                Next

            Else

                ' This ReadFields call consumes the first record just to count its columns.
                For I As Integer = 0 To _TextFieldParser.ReadFields.Length - 1

                    _FieldNames.Add(("Field_" & I.ToString).ToUpperInvariant, I)

                Next

                'Since the first row was read to get the number of columns,
                'we should read the record again (since there is no header here)
                'so we initialize again
                _StringReader = New StringReader(_FileContents)
                ' A new parser starts with default settings, so every option set above must be
                ' applied again.
                _TextFieldParser = New TextFieldParser(_StringReader)

                _TextFieldParser.TrimWhiteSpace = True
                _TextFieldParser.HasFieldsEnclosedInQuotes = _FieldsEnclosedInQuotes

                Select Case _FileType

                    Case FileTypeEnum.FixedWidth

                        _TextFieldParser.FieldWidths = _FieldsWidths
                        _TextFieldParser.TextFieldType = FieldType.FixedWidth

                    Case FileTypeEnum.Delimited

                        _TextFieldParser.Delimiters = New String() {_Delimiter}
                        _TextFieldParser.TextFieldType = FieldType.Delimited

                End Select

            End If

        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Object) Implements IEnumerable(Of Object).GetEnumerator

            ' The parser is rebuilt only after the data is used up, so calling this mid-iteration
            ' continues from the current row instead of restarting.
            If _TextFieldParser.EndOfData Then
                Init()
            End If

            Return Me

        End Function

        Public Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public ReadOnly Property Current As Object Implements IEnumerator(Of Object).Current
            Get
                Return _CurrentRow
            End Get
        End Property

        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext

            ' ReadFields returns Nothing at the end of the data, which ends the enumeration;
            ' TextFieldParser skips blank lines.
            Dim CurrentFields() As String = _TextFieldParser.ReadFields

            If Not CurrentFields Is Nothing AndAlso CurrentFields.Length > 0 Then
                ' Each row gets its own field values but shares _FieldNames with every other row.
                _CurrentRow = New DynamicCsvObject(CurrentFields, _FieldNames)
                Return True
            Else
                Return False
            End If

        End Function

        Public Sub Reset() Implements IEnumerator.Reset

            ' Closing the parser makes EndOfData report the end, so GetEnumerator calls Init and
            ' reading restarts from the first record, skipping the header again if there is one.
            _TextFieldParser.Close()
            GetEnumerator()

        End Sub

        Private Function GetSafeFieldName(ByVal Column As String) As String

            ' For example, "Order_ Date" becomes "ORDERDATE".
            Return Column.Replace(" ", "").Replace("_", "").ToUpperInvariant

        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            ' Repeated calls do nothing; the parser is disposed only on an explicit Dispose, not
            ' from a finalizer.
            If Not Me.disposedValue Then
                If disposing Then
                    _TextFieldParser.Dispose()
                End If

                _CurrentRow = Nothing

            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class
End Namespace
