Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Public Class IHSsecurityClass
    ''' <summary>
    ''' Holds the AES key last derived by Encrypt or Decrypt; each call replaces it.
    ''' </summary>
    Dim key() As Byte = {}
    ' A new salt and IV for each text go ahead of it, and an HMAC of all of it follows.
    Dim salt(15) As Byte
    Dim IV(15) As Byte
    ''' <summary>
    ''' Expects Base64 of a 16-byte salt, a 16-byte IV, the AES ciphertext and a 32-byte HMAC-SHA256
    ''' tag, as Encrypt writes them. Any exception, including a tag mismatch, bad Base64 or bad
    ''' padding, yields ERR.
    ''' </summary>
    Function Decrypt(ByVal stringToDecrypt As String, ByVal sEncryptionKey As String) As String
        Dim dStr As String
        Dim n As Long
        If stringToDecrypt = "" Or stringToDecrypt = Nothing Then
            stringToDecrypt = ""
        Else
            ' Base64 never contains spaces, so each space is turned back into a plus sign before
            ' decoding.
            Do
                n = InStr(stringToDecrypt, " ")
                If n > 0 Then
                    Mid(stringToDecrypt, n, 1) = "+"
                End If
            Loop Until n = 0
            Try
                Dim inputByteArray() As Byte = Convert.FromBase64String(stringToDecrypt)
                Array.Copy(inputByteArray, salt, 16)
                Array.Copy(inputByteArray, 16, IV, 0, 16)
                ' The first 32 derived bytes are the AES key and the next 32 are the HMAC key;
                ' Encrypt draws them in the same order, so changing the order in one method makes
                ' every text from the other fail.
                Dim kdf As New Rfc2898DeriveBytes(sEncryptionKey, salt, 100000, HashAlgorithmName.SHA256)
                key = kdf.GetBytes(32)
                Dim mac() As Byte = New HMACSHA256(kdf.GetBytes(32)).ComputeHash(inputByteArray, 0, inputByteArray.Length - 32)
                ' The tag covers salt, IV and ciphertext and is checked before decrypting, so
                ' altered input is rejected without running AES.
                If Not mac.SequenceEqual(inputByteArray.Skip(inputByteArray.Length - 32)) Then Throw New CryptographicException("Wrong key or damaged text")
                Dim aesProvider As New AesCryptoServiceProvider()
                Dim ms As New MemoryStream
                Dim cs As New CryptoStream(ms, aesProvider.CreateDecryptor(key, IV), CryptoStreamMode.Write)
                ' Skips the 32-byte header and leaves off the 32-byte tag; for an 80-byte input
                ' that is 16 ciphertext bytes starting at offset 32.
                cs.Write(inputByteArray, 32, inputByteArray.Length - 64)
                cs.FlushFinalBlock()
                dStr = Encoding.UTF8.GetString(ms.ToArray)
            Catch e As Exception
                dStr = "ERR"
            End Try
        End If
        Return (dStr)
    End Function

    ''' <summary>
    ''' A 5-byte text pads to one 16-byte AES block, giving 16 + 16 + 16 + 32 = 80 bytes, or 108
    ''' Base64 characters. On an exception the returned text starts with Encryption failure:
    ''' followed by the message.
    ''' </summary>
    Function Encrypt(ByVal stringToEncrypt As String, ByVal SEncryptionKey As String) As String
        Dim dStr As String
        If stringToEncrypt = "" Or stringToEncrypt = Nothing Then
            stringToEncrypt = ""
        Else
            Try
                Dim rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                rng.GetBytes(salt)
                rng.GetBytes(IV)
                Dim kdf As New Rfc2898DeriveBytes(SEncryptionKey, salt, 100000, HashAlgorithmName.SHA256)
                key = kdf.GetBytes(32)
                Dim aesProvider As New AesCryptoServiceProvider()
                Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(stringToEncrypt)
                Dim ms As New MemoryStream
                ms.Write(salt, 0, 16)
                ms.Write(IV, 0, 16)
                Dim cs As New CryptoStream(ms, aesProvider.CreateEncryptor(key, IV), CryptoStreamMode.Write)
                cs.Write(inputByteArray, 0, inputByteArray.Length)
                cs.FlushFinalBlock()
                ' Computed over everything written so far, after FlushFinalBlock has added the
                ' padded last block, and then appended as the tag.
                Dim mac() As Byte = New HMACSHA256(kdf.GetBytes(32)).ComputeHash(ms.ToArray)
                ms.Write(mac, 0, 32)
                dStr = Convert.ToBase64String(ms.ToArray)
            Catch e As Exception
                dStr = "Encryption failure: " & e.Message
            End Try
        End If
        Return (dStr)
    End Function

End Class
