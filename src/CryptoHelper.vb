Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts the MySQL password kept in Assistant.Json. AES with a key derived from the
''' program's passphrase; a new IV is made for each call and stored before the cipher text,
''' and the whole is written as Base64 so that JSON holds it as plain text.
''' </summary>
Public Class CryptoHelper
    Private Const Passphrase As String = "Online Assistant Evraro"
    Private Shared ReadOnly Salt As Byte() = Encoding.UTF8.GetBytes("AppAssist.Assistant.Json")

    Private Shared Function CreateAes() As Aes
        Dim aes As Aes = Aes.Create()
        Using keyBytes As New Rfc2898DeriveBytes(Passphrase, Salt, 10000)
            aes.Key = keyBytes.GetBytes(32)
        End Using
        Return aes
    End Function

    Public Shared Function Encrypt(text As String) As String
        Using aes As Aes = CreateAes()
            aes.GenerateIV()
            Using output As New MemoryStream()
                output.Write(aes.IV, 0, aes.IV.Length)
                Using crypto As New CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write)
                    Dim plain As Byte() = Encoding.UTF8.GetBytes(text)
                    crypto.Write(plain, 0, plain.Length)
                End Using
                Return Convert.ToBase64String(output.ToArray())
            End Using
        End Using
    End Function

    Public Shared Function Decrypt(text As String) As String
        Dim data As Byte() = Convert.FromBase64String(text)
        Using aes As Aes = CreateAes()
            Dim iv(aes.BlockSize \ 8 - 1) As Byte
            Array.Copy(data, iv, iv.Length)
            aes.IV = iv
            Using input As New MemoryStream(data, iv.Length, data.Length - iv.Length)
                Using crypto As New CryptoStream(input, aes.CreateDecryptor(), CryptoStreamMode.Read)
                    Using reader As New StreamReader(crypto, Encoding.UTF8)
                        Return reader.ReadToEnd()
                    End Using
                End Using
            End Using
        End Using
    End Function
End Class
