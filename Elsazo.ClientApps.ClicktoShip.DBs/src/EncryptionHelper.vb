' Encrypts or decrypts a file in place with a password. Encryption gzip-compresses the bytes,
' AES-encrypts them in CBC mode with PKCS7 padding, and writes a fresh random 16-byte salt
' followed by the ciphertext. Decryption reads that salt back, derives the same key and IV from
' the password, then decrypts and decompresses. Both directions must use the same sizes, iteration
' count and salt length, or the derived key will not match.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO.Compression

Public Class EncryptionHelper
  ''' <summary>
  ''' 256 bits gives a 32-byte key; the 128-bit block size gives a 16-byte IV.
  ''' </summary>
  Private Shared ReadOnly _keySize As Integer = 256
  Private Shared ReadOnly _blockSize As Integer = 128
  Private Shared ReadOnly _iterations As Integer = 10000
  ''' <summary>
  ''' Also the number of leading salt bytes in every encrypted file.
  ''' </summary>
  Private Shared ReadOnly _saltSize = 16

  Public Shared Sub EncryptFile(ByVal inputFilePath As String, ByVal password As String)
    'create a backup of the original file
    Dim backupPath = $"{inputFilePath}.dec.bak"
    ' The copy overwrites any earlier backup. If a later step throws, the plain copy stays on
    ' disk, because it is only deleted after the encrypted bytes are written.
    File.Copy(inputFilePath, backupPath, True)

    'generate salt and key
    Dim saltBytes = GenerateSalt()
    ' A new salt on each call means the same file and password give different output each time.
    Dim keyBytes = GenerateKey(password, saltBytes)
    Dim ivBytes = GenerateIV(password, saltBytes)

    'read, compress, and encrypt the file
    Dim fileBytes = File.ReadAllBytes(inputFilePath)
    Dim compressedFileBytes = CompressFile(fileBytes)
    Dim encBytes = EncryptBytes(compressedFileBytes, keyBytes, ivBytes)

    'combine salt and ciphertext
    Dim combinedBytes = saltBytes.Concat(encBytes).ToArray()

    'write output file
    File.WriteAllBytes(inputFilePath, combinedBytes)

    'remove the unencrypted backup once the encrypted file is written
    File.Delete(backupPath)
  End Sub

  Public Shared Sub DecryptFile(ByVal inputFilePath As String, ByVal password As String)
    'create a backup of the original file
    Dim backupPath = $"{inputFilePath}.enc.bak"
    ' This copy keeps the encrypted form and is not deleted here.
    File.Copy(inputFilePath, backupPath, True)

    'read all bytes and split to salt/ciphertext
    Dim allBytes = File.ReadAllBytes(inputFilePath)
    ' A file shorter than 16 bytes gives a short salt and an empty ciphertext, and decryption then
    ' fails.
    Dim saltBytes = allBytes.Take(_saltSize).ToArray()
    Dim cipherBytes = allBytes.Skip(_saltSize).ToArray()

    'generate key
    Dim keyBytes = GenerateKey(password, saltBytes)
    Dim ivBytes = GenerateIV(password, saltBytes)

    'decrypt and decompress cipherbytes
    Dim decryptedBytes = DecryptBytes(cipherBytes, keyBytes, ivBytes)
    Dim fileBytes = DecompressFile(decryptedBytes)

    'write output file
    File.WriteAllBytes(inputFilePath, fileBytes)
  End Sub

  Private Shared Function GenerateSalt() As Byte()
    ' VB array bounds are inclusive, so 16 - 1 as the upper bound gives 16 bytes.
    Dim saltBytes(_saltSize - 1) As Byte
    Using provider = New RNGCryptoServiceProvider()
      provider.GetBytes(saltBytes)
    End Using
    Return saltBytes
  End Function

  Private Shared Function GenerateKey(ByVal password As String, ByVal saltBytes() As Byte) As Byte()
    Dim deriveBytes As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(password, saltBytes, _iterations)
    ' 256 / 8 = 32, converted to the integer byte count for AES-256.
    Return deriveBytes.GetBytes(_keySize / 8)
  End Function

  Private Shared Function GenerateIV(ByVal password As String, ByVal saltBytes() As Byte) As Byte()
    Dim deriveBytes As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(password, saltBytes, _iterations)
    Return deriveBytes.GetBytes(_blockSize / 8)
  End Function

  Private Shared Function CompressFile(ByVal fileBytes() As Byte) As Byte()
    Using ms = New MemoryStream()
      ' The inner Using must close the gzip stream before ms.ToArray, or its final block and
      ' footer are not yet written.
      Using ds = New GZipStream(ms, CompressionMode.Compress)
        ds.Write(fileBytes, 0, fileBytes.Length)
      End Using
      Return ms.ToArray()
    End Using
  End Function

  Private Shared Function DecompressFile(ByVal compressedBytes() As Byte) As Byte()
    Using ms = New MemoryStream(compressedBytes)
      Using ds = New GZipStream(ms, CompressionMode.Decompress)
        Using outputMs As New MemoryStream()
          ds.CopyTo(outputMs)
          Return outputMs.ToArray()
        End Using
      End Using
    End Using
  End Function

  Private Shared Function EncryptBytes(ByVal plainBytes() As Byte, ByVal key() As Byte, ByVal iv() As Byte) As Byte()
    Using tdes As AesManaged = New AesManaged With {
          .KeySize = _keySize,
          .BlockSize = _blockSize,
          .Mode = CipherMode.CBC,
          .Padding = PaddingMode.PKCS7,
          .Key = key,
          .IV = iv},
          msEncrypt As New MemoryStream()
      Using csEncrypt As New CryptoStream(msEncrypt, tdes.CreateEncryptor, CryptoStreamMode.Write)
        csEncrypt.Write(plainBytes, 0, plainBytes.Length)
        ' PKCS7 always adds 1 to 16 bytes, so 40 compressed bytes become 48 bytes of ciphertext
        ' and a 64-byte file with the salt.
        csEncrypt.FlushFinalBlock()
      End Using
      Return msEncrypt.ToArray()
    End Using
  End Function

  Private Shared Function DecryptBytes(ByVal encryptedBytes() As Byte, ByVal key() As Byte, ByVal iv() As Byte) As Byte()
    Using tdes As AesManaged = New AesManaged With {
          .KeySize = _keySize,
          .BlockSize = _blockSize,
          .Mode = CipherMode.CBC,
          .Padding = PaddingMode.PKCS7,
          .Key = key,
          .IV = iv},
          msEncrypt As New MemoryStream()
      Using csEncrypt As New CryptoStream(msEncrypt, tdes.CreateDecryptor, CryptoStreamMode.Write)
        csEncrypt.Write(encryptedBytes, 0, encryptedBytes.Length)
        ' With a wrong password the derived key differs, and the padding check here or the later
        ' gzip decompression is expected to throw.
        csEncrypt.FlushFinalBlock()
      End Using
      Return msEncrypt.ToArray()
    End Using
  End Function
End Class
