Imports System.Security.Cryptography
Imports System.Text

' 128-bit AES over a pass phrase ("+" licence data, "-" e-invoice credentials). The text goes out
' as Base64, so it can stand inside the code's SQL literals; a random IV leads the cipher text.
Public Class Class1

    Private Function Anahtar(ByVal password As String) As Byte()
        Using md5 As MD5 = MD5.Create()
            Return md5.ComputeHash(Encoding.UTF8.GetBytes(password & ""))
        End Using
    End Function

    Public Function EncryptString128Bit(ByVal plainText As String, ByVal password As String) As String
        Using aes As Aes = Aes.Create()
            aes.KeySize = 128
            aes.Key = Anahtar(password)
            aes.GenerateIV()
            Dim veri As Byte() = Encoding.UTF8.GetBytes(plainText & "")
            Using enc As ICryptoTransform = aes.CreateEncryptor()
                Dim sifreli As Byte() = enc.TransformFinalBlock(veri, 0, veri.Length)
                Return Convert.ToBase64String(aes.IV.Concat(sifreli).ToArray())
            End Using
        End Using
    End Function

    ' Gives "" for empty or foreign input: callers take "" as no licence.
    Public Function DecryptString128Bit(ByVal cipherText As String, ByVal password As String) As String
        Try
            Dim veri As Byte() = Convert.FromBase64String(Trim(cipherText & ""))
            If veri.Length < 32 Then Return ""
            Using aes As Aes = Aes.Create()
                aes.KeySize = 128
                aes.Key = Anahtar(password)
                aes.IV = veri.Take(16).ToArray()
                Using dec As ICryptoTransform = aes.CreateDecryptor()
                    Return Encoding.UTF8.GetString(dec.TransformFinalBlock(veri, 16, veri.Length - 16))
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
