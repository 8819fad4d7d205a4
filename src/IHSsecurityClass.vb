Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Public Class IHSsecurityClass
    Dim key() As Byte = {}
    Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
    Function Decrypt(ByVal stringToDecrypt As String, ByVal sEncryptionKey As String) As String
        Dim dStr As String
        Dim n As Long
        If stringToDecrypt = "" Or stringToDecrypt = Nothing Then
            stringToDecrypt = ""
        Else
            Do
                n = InStr(stringToDecrypt, " ")
                If n > 0 Then
                    Mid(stringToDecrypt, n, 1) = "+"
                End If
            Loop Until n = 0
            Try
                Dim inputByteArray() As Byte = New [Byte](stringToDecrypt.Length) {}
                key = Encoding.UTF8.GetBytes(Left(sEncryptionKey, 8))
                Dim des As New DESCryptoServiceProvider()
                inputByteArray = Convert.FromBase64String(stringToDecrypt)
                Dim ms As New MemoryStream
                Dim cs As New CryptoStream(ms, des.CreateDecryptor(key, IV), CryptoStreamMode.Write)
                cs.Write(inputByteArray, 0, inputByteArray.Length)
                cs.FlushFinalBlock()
                Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
                dStr = enc.GetString(ms.ToArray)
            Catch e As Exception
                dStr = "ERR"
            End Try
        End If
        Return (dStr)
    End Function

    Function Encrypt(ByVal stringToEncrypt As String, ByVal SEncryptionKey As String) As String
        Dim dStr As String
        If stringToEncrypt = "" Or stringToEncrypt = Nothing Then
            stringToEncrypt = ""
        Else
            Try
                key = Encoding.UTF8.GetBytes(Left(SEncryptionKey, 8))
                Dim des As New DESCryptoServiceProvider()
                Dim inputByteArray() As Byte = Encoding.UTF8.GetBytes(stringToEncrypt)
                Dim ms As New MemoryStream
                Dim cs As New CryptoStream(ms, des.CreateEncryptor(key, IV), CryptoStreamMode.Write)
                cs.Write(inputByteArray, 0, inputByteArray.Length)
                cs.FlushFinalBlock()
                dStr = Convert.ToBase64String(ms.ToArray)
            Catch e As Exception
                dStr = "Encryption failure: " & e.Message
            End Try
        End If
        Return (dStr)
    End Function

End Class
