Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Public Class CryptoHelper

    Private Shared DEFAULT_MIN_PASSWORD_LENGTH As Integer = 8
    Private Shared DEFAULT_MAX_PASSWORD_LENGTH As Integer = 10

    Public Enum PasswordProperties
        UseDefault = 0
        UseSpecialCharacters = &H1
        UseNumbers = &H2
        UseLowerCaseCharacters = &H4
        UseUpperCaseCharacters = &H8
    End Enum

    <Obsolete("EncryptString with predefined key is no longer supported. please provide your own key and initialization vector")> _
    Public Shared Function EncryptString(ByVal StringToEncrypt As String) As String
        Dim _provider As AesCryptoServiceProvider
        Dim _input As Byte() = Encoding.Unicode.GetBytes(StringToEncrypt)
        Dim _encryptor As ICryptoTransform
        Dim _memoryStream As New MemoryStream
        Dim _cryptoStream As CryptoStream


        _provider = GetProvider()
        _encryptor = _provider.CreateEncryptor()
        _cryptoStream = New CryptoStream(_memoryStream, _encryptor, CryptoStreamMode.Write)

        _cryptoStream.Write(_input, 0, _input.Length)
        _cryptoStream.FlushFinalBlock()

        Return Convert.ToBase64String(_memoryStream.ToArray)
    End Function

    Public Shared Function EncryptString(StringToEncrypt As String, Key As Byte(), IV As Byte()) As String
        Dim _provider As New AesCryptoServiceProvider()
        Dim _input As Byte() = Encoding.Unicode.GetBytes(StringToEncrypt)
        Dim _encryptor As ICryptoTransform
        Dim _memoryStream As New MemoryStream
        Dim _cryptoStream As CryptoStream

        _provider.Key = Key
        _provider.IV = IV

        _encryptor = _provider.CreateEncryptor()
        _cryptoStream = New CryptoStream(_memoryStream, _encryptor, CryptoStreamMode.Write)

        _cryptoStream.Write(_input, 0, _input.Length)
        _cryptoStream.FlushFinalBlock()

        Return Convert.ToBase64String(_memoryStream.ToArray())
    End Function

    <Obsolete("EncryptString with predefined key is no longer supported. please provide your own key and initialization vector")>
    Public Shared Function DecryptString(ByVal StringToDecrypt As String) As String
        Dim _provider As AesCryptoServiceProvider
        Dim _input As Byte() = Convert.FromBase64String(StringToDecrypt)
        Dim _decryptor As ICryptoTransform
        Dim _memoryStream As MemoryStream

        _provider = GetProvider()

        _decryptor = _provider.CreateDecryptor()
        _memoryStream = New MemoryStream(_input, 0, _input.Length)
        Return New StreamReader(New CryptoStream(_memoryStream, _
                   _decryptor, CryptoStreamMode.Read), New UnicodeEncoding).ReadToEnd()

    End Function

    Public Shared Function DecryptString(StringToDecrypt As String, Key As Byte(), IV As Byte()) As String
        Dim _provider As New AesCryptoServiceProvider()
        Dim _input As Byte() = Convert.FromBase64String(StringToDecrypt)
        Dim _decryptor As ICryptoTransform
        Dim _memoryStream As MemoryStream

        _provider.Key = Key
        _provider.IV = IV

        _decryptor = _provider.CreateDecryptor()
        _memoryStream = New MemoryStream(_input, 0, _input.Length)
        Return New StreamReader(New CryptoStream(_memoryStream, _
                   _decryptor, CryptoStreamMode.Read), New UnicodeEncoding).ReadToEnd()
    End Function

    Private Shared Function GetProvider() As AesCryptoServiceProvider
        Dim _provider As AesCryptoServiceProvider = New AesCryptoServiceProvider()

        'Each app has it's own key and initialization vector
        'Do not change these values because all apps should use the same values
        'Change them and all apps will unencrypt passwords.
        _provider.Key = New Byte(31) {} 'KEY_PLACEHOLDER
        _provider.IV = New Byte(15) {} 'IV_PLACEHOLDER
        Return _provider
    End Function

    ''' <summary>
    ''' Generates a random password.
    ''' </summary>
    ''' <returns>The random password.</returns>
    ''' <remarks>Passwords are guaranteed to have a least one character from each catalog.</remarks>
    Public Shared Function GeneratePassword() As String
        Return GeneratePassword(DEFAULT_MIN_PASSWORD_LENGTH, _
                    DEFAULT_MAX_PASSWORD_LENGTH, _
                    PasswordProperties.UseDefault)
    End Function

    ''' <summary>
    ''' Generates a random password of a specified length.
    ''' </summary>
    ''' <param name="Length">The desired length.</param>
    ''' <returns>The random password.</returns>
    ''' <remarks>Passwords are guaranteed to have a least one character from each catalog.</remarks>
    Public Shared Function GeneratePassword(ByVal Length As Integer) As String
        Return GeneratePassword(Length, _
                    Length, _
                    PasswordProperties.UseDefault)
    End Function

    ''' <summary>
    ''' Generates a random password of a random length between a range.
    ''' </summary>
    ''' <param name="MinLength">The minimum length of the password.</param>
    ''' <param name="MaxLength">The maximum length of the password.</param>
    ''' <param name="PasswordProperties">The combination of PasswordProperties value which define the characteristics of the password.</param>
    ''' <returns>The random password.</returns>
    ''' <remarks>Passwords are guaranteed to have a least one character from each catalog.</remarks>
    Public Shared Function GeneratePassword(ByVal MinLength As Integer, _
                    ByVal MaxLength As Integer, _
                    ByVal PasswordProperties As PasswordProperties) As String

        'Make sure that input parameters are valid.
        If (MinLength <= 0 Or MaxLength <= 0 Or MinLength > MaxLength) Then
            Return Nothing
        End If

        'Create three char arrays into which we will put the
        'characters the generated password can contain based on the
        'PasswordProperties value given as a parameter.

        'Define local variables
        Dim CharGroupsCount As Integer = -1
        Dim CharGroups As Char()() = Nothing

        ' When password properties is UseDefault, define default
        If (PasswordProperties = PasswordProperties.UseDefault) Then

            'Default
            CharGroupsCount = 3
            ReDim Preserve CharGroups(CharGroupsCount)
            CharGroups(0) = "abcdefgijkmnopqrstwxyz".ToCharArray()
            CharGroups(1) = "23456789".ToCharArray()
            CharGroups(2) = "*$-+?_&=!%{}/".ToCharArray()
            CharGroups(3) = "ABCDEFGHJKLMNPQRSTWXYZ".ToCharArray()

        Else

            'Specific
            '(Optimization - you could specify the properties on one if statement, but this is easier to read)

            If (PasswordProperties And PasswordProperties.UseLowerCaseCharacters) Then
                CharGroupsCount = CharGroupsCount + 1
                ReDim Preserve CharGroups(CharGroupsCount)
                CharGroups(CharGroupsCount) = "abcdefgijkmnopqrstwxyz".ToCharArray()
            End If

            If (PasswordProperties And PasswordProperties.UseNumbers) Then
                CharGroupsCount = CharGroupsCount + 1
                ReDim Preserve CharGroups(CharGroupsCount)
                CharGroups(CharGroupsCount) = "23456789".ToCharArray()
            End If


            If (PasswordProperties And PasswordProperties.UseSpecialCharacters) Then
                CharGroupsCount = CharGroupsCount + 1
                ReDim Preserve CharGroups(CharGroupsCount)
                CharGroups(CharGroupsCount) = "*$-+?_&=!%{}/".ToCharArray()
            End If

            If (PasswordProperties And PasswordProperties.UseUpperCaseCharacters) Then
                CharGroupsCount = CharGroupsCount + 1
                ReDim Preserve CharGroups(CharGroupsCount)
                CharGroups(CharGroupsCount) = "ABCDEFGHJKLMNPQRSTWXYZ".ToCharArray()
            End If

        End If

        ' Check is at least one catalogue defined
        If (CharGroupsCount >= 0) Then

            'Now we have arrays of chars we can form the password.

            'Create array counters and seed variable.
            'The counters array is the same size as the char array.
            'Every value points to next char to be used in char array.
            'Initial value is the length of the char group (the char is taken from end).
            'When char is used it is swapped with the char which is refered by the counter.
            'Counter is then decremented.
            'When counter reaches 0 it is reseted to the group length.

            Dim Counters As Integer() = New Integer(CharGroups.Length - 1) {}
            Dim i As Integer = 0
            While (i < Counters.Length)

                'Item is set to length of char group
                Counters(i) = CharGroups(i).Length
                i = i + 1
            End While

            'Create array which stores the indexes of the groups

            Dim GroupIndexes As Integer() = New Integer(CharGroups.Length - 1) {}
            Dim j As Integer = 0
            While (j < GroupIndexes.Length)
                GroupIndexes(j) = j
                j = j + 1
            End While

            'Create new crypto random number generator and create buffer for the seed.

            Dim SeedBuffer As Byte() = New Byte(3) {}
            Dim Rng As RNGCryptoServiceProvider = New RNGCryptoServiceProvider()
            Rng.GetBytes(SeedBuffer)
            Dim Seed As Integer = ((SeedBuffer(0) And &H7F) << 24 Or _
                        CInt(SeedBuffer(1)) << 16 Or _
                        CInt(SeedBuffer(2)) << 8 Or _
                        SeedBuffer(3))

            ' Create random class with the seed..
            Dim Random As Random = New Random(Seed)

            'Create variables for random number(s) and set default value(s).

            Dim GroupRndIndex As Integer = 0
            Dim GroupIndexesIndex As Integer = Nothing
            Dim CharRndIndex As Integer = Nothing

            Dim LastGroupIndex As Integer
            Dim NewLastIndex As Integer


            'Create the array which stores the generated password chars.

            Dim Password As Char()

            'Assign length of the password.

            If (MinLength < MaxLength) Then
                Password = New Char(Random.Next(MinLength - 1, MaxLength)) {}
            Else
                Password = New Char(MinLength - 1) {}
            End If

            'Assign the index of last group.
            'On every round this is decremented to avoid values to be given again
            'more times than is defined in the char array.

            LastGroupIndex = GroupIndexes.Length - 1

            'Form the password in reverse order.
            'In the first loop we pick random group index.
            'Then we use the counters array and pick char which it refers to.
            'When char is swapped it's group index is decremented.
            'If counter hits 0 it's reseted to the length of the char group.

            For i = Password.Length - 1 To 0 Step -1


                'Random the index of our group
                If LastGroupIndex = 0 Then
                    GroupIndexesIndex = 0
                Else
                    GroupIndexesIndex = Random.Next(0, LastGroupIndex)
                End If
                GroupRndIndex = GroupIndexes(GroupIndexesIndex)
                'Pick the index of our char we want to swap
                CharRndIndex = Counters(GroupRndIndex) - 1

                'Random the next char index
                If CharRndIndex = 0 Then
                    NewLastIndex = 0
                Else
                    NewLastIndex = Random.Next(0, CharRndIndex + 1)
                End If
                
                'Get the char & Assign the char to the password
                Password(i) = CharGroups(GroupRndIndex)(NewLastIndex)

                'Swap the last char in the group with our char
                If CharRndIndex = 0 Then
                    'reset
                    Counters(GroupRndIndex) = CharGroups(GroupRndIndex).Length
                Else
                    ' Swap chars
                    Dim RndChar As Char = CharGroups(GroupRndIndex)(CharRndIndex)
                    CharGroups(GroupRndIndex)(CharRndIndex) = CharGroups(GroupRndIndex)(NewLastIndex)
                    CharGroups(GroupRndIndex)(NewLastIndex) = RndChar

                    'Decrement count.
                    Counters(GroupRndIndex) = Counters(GroupRndIndex) - 1
                End If


                'Swap the used group index with the next last group index
                'And decrement the index of last group.
                If LastGroupIndex = 0 Then
                    LastGroupIndex = GroupIndexes.Length - 1
                Else
                    If (LastGroupIndex <> GroupIndexesIndex) Then
                        Dim temp As Integer = GroupIndexes(LastGroupIndex)
                        GroupIndexes(LastGroupIndex) = GroupIndexes(GroupIndexesIndex)
                        GroupIndexes(GroupIndexesIndex) = temp
                    End If
                    LastGroupIndex = LastGroupIndex - 1
                End If

            Next

            'Return the password
            Return New String(Password)
        Else
            Return Nothing

        End If

    End Function

    Public Shared Function EncryptUsingCertificate(ThumbPrint As String, ToBeEncrypted As String) As Byte()
        If ToBeEncrypted.Length > 50 Then
            Throw New Exception("Invalid data length.")
        End If

        Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadOnly)

        Dim publicRsa As RSACryptoServiceProvider
        Try
            publicRsa = DirectCast(store.Certificates.Find(X509FindType.FindByThumbprint, ThumbPrint, False)(0).PublicKey.Key, RSACryptoServiceProvider)
        Finally
            store.Close()
        End Try

        '' Encrypting data is a public operation, which doesn't require the private key. If you want to have the data encrypted
        '' using the public key but decrypted by someone else with the private key, store the public key in a file (export it
        '' to a file first from this machine). Without the private key, on the other machine you should publicKey = New RSACryptoServiceProvider(); 
        '' and call .FromXmlString with the XML from the file containing the public key to get a public key usable for encryption.
        Return publicRsa.Encrypt(Encoding.UTF8.GetBytes(ToBeEncrypted), False)
    End Function

    Public Shared Function DecryptUsingCertificate(ThumbPrint As String, Encrypted As Byte()) As String
        Dim store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadOnly)

        Dim privateRsa As RSACryptoServiceProvider
        Try
            privateRsa = DirectCast(store.Certificates.Find(X509FindType.FindByThumbprint, ThumbPrint, False)(0).PrivateKey, RSACryptoServiceProvider)
        Finally
            store.Close()
        End Try

        Return Encoding.UTF8.GetString(privateRsa.Decrypt(Encrypted, False))
    End Function

    'Computes the MD5 hash code of the String. 
    Public Shared Function ComputeMD5Hash(Data As String) As Byte()
        Dim mD5CSP As New MD5CryptoServiceProvider
        Return mD5CSP.ComputeHash(Encoding.UTF8.GetBytes(Data))
    End Function

    'Computes the MD5 hash code of the byte array
    Public Shared Function ComputeMD5Hash(Data As Byte()) As Byte()
        Dim mD5CSP As New MD5CryptoServiceProvider
        Return mD5CSP.ComputeHash(Data)
    End Function

    ''' <summary>
    ''' Compute the MD5 hash code of the Stream's file. 
    ''' </summary>
    ''' <param name="Stream">The file stream</param>
    ''' <returns>The MD5 hash of the Stream's file</returns>
    Public Shared Function ComputeMD5Hash(Stream As Stream) As Byte()
        Dim mD5CSP As New MD5CryptoServiceProvider
        Return mD5CSP.ComputeHash(Stream)
    End Function

    ''' <summary>
    ''' Computes the SHA1 hash code of the String. 
    ''' </summary>
    ''' <param name="Data">The string to compute</param>
    ''' <returns>SHA1 hash of the String</returns>
    Public Shared Function ComputeSHA1Hash(Data As String) As Byte()
        Dim sha1CSP As New SHA1CryptoServiceProvider
        Return sha1CSP.ComputeHash(Encoding.Unicode.GetBytes(Data))
    End Function

    ''' <summary>
    '''  Computes the SHA1 hash code of the byte array
    ''' </summary>
    ''' <param name="Data">The byte array to compute</param>
    ''' <returns>SHA1 hash of the byte array</returns>
    Public Shared Function ComputeSHA1Hash(Data As Byte()) As Byte()
        Dim sha1CSP As New SHA1CryptoServiceProvider
        Return sha1CSP.ComputeHash(Data)
    End Function

    'Computes the SHA1 hash code of the Stream's file.
    Public Shared Function ComputeSHA1Hash(Stream As Stream) As Byte()
        Dim sha1CSP As New SHA1CryptoServiceProvider
        Return sha1CSP.ComputeHash(Stream)
    End Function

    ''' <summary>
    ''' Use MD5 key to compute the Triple DES MAC of byte array
    ''' </summary>
    ''' <param name="Data">Byte array that needs to be computed</param>
    ''' <param name="Key">Key string that will be used to compute MD5 key</param>
    ''' <returns>Triple DES MAC of the data</returns>
    Public Shared Function ComputeMACTripleDES(Data As Byte(), Key As String) As Byte()
        ' Compute triple DES MAC
        Dim tripleDES As New MACTripleDES(CryptoHelper.ComputeMD5Hash(Key))
        Return tripleDES.ComputeHash(Data)
    End Function

    ''' <summary>
    ''' Use MD5 key to compute the Triple DES MAC of the stream.
    ''' </summary>
    ''' <param name="Stream">Stream object that needs to be computed</param>
    ''' <param name="Key">Key string that will be used to compute MD5 key</param>
    ''' <returns>Triple DES MAC of the stream</returns>
    Public Shared Function ComputeMACTripleDES(Stream As Stream, Key As String) As Byte()
        ' Compute triple DES MAC
        Dim tripleDES As New MACTripleDES(CryptoHelper.ComputeMD5Hash(Key))
        Return tripleDES.ComputeHash(Stream)
    End Function

    ''' <summary>
    ''' Use MD5 key to compute the Triple DES MAC of string
    ''' </summary>
    ''' <param name="Data">string that needs to be computed</param>
    ''' <param name="Key">Key string that will be used to compute MD5 key</param>
    ''' <returns>Triple DES MAC of the string</returns>
    Public Shared Function ComputeMACTripleDES(Data As String, Key As String) As Byte()
        ' Compute triple DES MAC
        Dim tripleDES As New MACTripleDES(CryptoHelper.ComputeMD5Hash(Key))
        Return tripleDES.ComputeHash(Encoding.UTF8.GetBytes(Data))
    End Function

    ''' <summary>
    ''' Compute cryptographically secure random numbers
    ''' </summary>
    ''' <param name="lBound">The lower bound of the random number</param>
    ''' <param name="uBound">The upper bound of the random number</param>
    ''' <returns>The random number</returns>
    Public Shared Function GetCryptographicRandomNumber(lBound As Integer, uBound As Integer) As Integer
        ' Assumes lBound >= 0 && lBound < uBound. 
        ' Returns an int >= lBound and < uBound.

        ' Create a new instance of the RNGCryptoServiceProvider.
        Dim rng As New RNGCryptoServiceProvider()

        Dim random As UInteger

        If lBound = uBound - 1 Then
            ' Special case: there is only 1 choice.
            Return lBound
        End If

        ' Calculate the next random number, and make sure it doesn't 
        ' have a heavy bias toward the low end of the range.
        ' The purpose of this mess is to discard random numbers in the 
        ' range 0 ... (lBound % (uBound - lBound) - 1). This is done
        ' so that the remainder from dividing the random number by 
        ' (uBound - lBound) will be evenly distributed across all possible
        ' remainder values.
        Dim tmp As UInteger = uInt32.MaxValue - (uInt32.MaxValue Mod (uBound - lBound))

        Dim buffer As Byte() = New Byte(4) {}
        Do
            rng.GetBytes(buffer)
            random = BitConverter.ToUInt32(buffer, 0)
        Loop While random >= tmp

        Return CInt(CLng(random) Mod (uBound - lBound)) + lBound

    End Function

End Class
