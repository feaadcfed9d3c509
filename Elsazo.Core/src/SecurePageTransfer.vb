Imports System.Collections.Generic
Imports System.Text
Imports System.Security.Cryptography
Imports System.Web
Imports System.ArgumentException
Imports System.Text.Encoding

''' <summary>
'''   Handles the cryptographic transfer of parameters from one page to another.
''' </summary>
''' <remarks>
'''   This will be called by the secure system page handler to create and verify the "next" query.  We do not
'''   want to trust anything passed to us in the querystring so instead of passing the parameter normally we
'''   will sign it with a MAC computed from a predetermined key. If the system page receives a query and the
'''   signature can not be verified then we throw since there is potential errored or hacked data.
''' </remarks>
Public Class SecurePageTransfer


    ' The site's own key from appSettings "SecurePageTransferKey"; without it, the built-in key that links already issued carry.
    Private Shared ReadOnly _key As String = If(System.Configuration.ConfigurationManager.AppSettings("SecurePageTransferKey"), "YOUR_SECRET_KEY")

    Dim _paramdict As New Dictionary(Of String, String)
    Dim _targeturl As String
    Dim _ParameterValue As String = String.Empty

    ''' <summary>
    '''   Default constructor.
    ''' </summary>
    ''' <remarks>
    '''   The secure transfer will search the querystring to locate the secure query and
    '''   attempt to decode it. If the querystring is tampered with, the decoding fails with an ArgumentException.
    ''' </remarks>
    Public Sub New()
        Dim querystring As String
        querystring = HttpContext.Current.Request.QueryString("q")
        If Not String.IsNullOrEmpty(querystring) Then

            For Each item As String In StringDecode(querystring, _key).Split("&".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                Dim parts() As String = item.Split("=")
                _paramdict.Add(parts(0), parts(1))
            Next
        End If
    End Sub


    ''' <summary>
    ''' Parameterized constructor.
    ''' </summary>
    ''' <remarks>
    '''  The secure transfer will be instantiated on the linking page to build the href and the transferring
    '''  page will be a standard transfer where the secure transfer is embedded in the query of the target page.
    ''' </remarks>
    Public Sub New(ByVal TargetURL As String)
        _targeturl = TargetURL
    End Sub

    ''' <summary>
    ''' static method to get the parameters as a dictionary object.
    ''' </summary>
    ''' <param name="Q">Query string parameter</param>
    Public Shared Function GetParameters(ByVal Q As String) As IDictionary(Of String, String)
        Dim dict As New Dictionary(Of String, String)
        If Not String.IsNullOrEmpty(Q) Then
            For Each item As String In StringDecode(Q, _key).Split("&".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                Dim parts() As String = item.Split("=")
                dict.Add(parts(0), parts(1))
            Next
        End If
        Return dict
    End Function

    Public Function [GetURL]() As String
        If Not String.IsNullOrEmpty(_targeturl) Then
            Dim plaintext As String = ""
            For Each pair As KeyValuePair(Of String, String) In _paramdict
                plaintext &= pair.Key & "=" & pair.Value & "&"
            Next
            Return _targeturl & "?q=" & HttpUtility.UrlEncode(StringEncode(plaintext, _key))
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    '''   Gets or sets the value of a string parameter.
    ''' </summary>
    ''' <param name="Key">The parameter in which we will look up the value.</param>
    ''' <returns>A string value of the matching key/value pair.</returns>
    ''' <remarks>
    '''   This method can be used to read parameters once the transfer object has been successfully
    '''   created or it can be used to generate a parameter value.
    ''' </remarks>
    Default Public Property Parameter(ByVal Key As String) As String
        Get
            _ParameterValue = String.Empty
            If _paramdict.ContainsKey(Key) Then
                _ParameterValue = HttpUtility.UrlDecode(_paramdict(Key))
            End If
            Return _ParameterValue
        End Get
        Set(ByVal value As String)
            _paramdict(Key) = HttpUtility.UrlEncode(value)
        End Set
    End Property


    Private Function StringEncode(ByVal value As String, ByVal key As String) As String
        Dim MACTDES As MACTripleDES = New MACTripleDES
        Dim HashMD5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider
        Dim ReturnString As String = ""

        ' Sign the value with a MAC computed from the key.
        MACTDES.Key = HashMD5.ComputeHash(UTF8.GetBytes(key))
        ReturnString = System.Convert.ToBase64String(UTF8.GetBytes(value))
        ReturnString = ReturnString & "-" & System.Convert.ToBase64String(MACTDES.ComputeHash(UTF8.GetBytes(value)))

        Return ReturnString
    End Function

    Private Shared Function StringDecode(ByVal value As String, ByVal key As String) As String
        Dim DecodeString As String = ""
        Dim DecodeCheckString As String = ""
        Dim MACTDES As MACTripleDES = New MACTripleDES
        Dim HashMD5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider

        ' MACTripleDES utilizes two dynamic parameters. The KEY and the Data to DIGEST.
        ' The KEY us utilized to MAC or sign the data. This process is done by using 3 ciphers
        ' called EDE; the data is encrypted with the first cipher, decrypted with the second
        ' cipher and then encrypted with the third cipher. The advantage is that the MAC is very
        ' difficult to forge without knowing the KEY.

        ' The KEY will be a MD5 hashed value formed from an application level key. This key will be
        ' the same for encrypting the data

        MACTDES.Key = HashMD5.ComputeHash(UTF8.GetBytes(key))

        Try
            DecodeString = UTF8.GetString(System.Convert.FromBase64String(value.Split("-")(0)))
            Dim sPassedToken As String = Replace(value.Split("-")(1), " ", "+")
            DecodeCheckString = System.Convert.ToBase64String(MACTDES.ComputeHash(UTF8.GetBytes(DecodeString)))
            If Not FixedTimeEquals(sPassedToken, DecodeCheckString) Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Throw New ArgumentException("Invalid string")
        End Try

        Return DecodeString
    End Function

    Private Shared Function FixedTimeEquals(ByVal a As String, ByVal b As String) As Boolean
        If a Is Nothing OrElse b Is Nothing Then Return False
        Dim diff As Integer = a.Length Xor b.Length
        For i As Integer = 0 To Math.Min(a.Length, b.Length) - 1
            diff = diff Or (AscW(a(i)) Xor AscW(b(i)))
        Next
        Return diff = 0
    End Function
End Class
