Imports System.Security.Cryptography

Public Class Encryptor
    Private Shared des As New TripleDESCryptoServiceProvider

    Private Shared ReadOnly Property Key() As Byte()
        Get
            Return System.Text.Encoding.Default.GetBytes("4123F8556E9011A".PadRight(24, ChrW(0)))
        End Get
    End Property

    Private Shared ReadOnly Property Vector() As Byte()
        Get
            Return System.Text.Encoding.Default.GetBytes("7733L9101Y8131G".PadRight(8, ChrW(0)))
        End Get
    End Property

    Public Shared Function Encrypt(ByVal Text As String) As String
        Return Transform(Text, des.CreateEncryptor(Key, Vector))
    End Function

    Public Shared Function Decrypt(ByVal encryptedText As String) As String
        Return Transform(encryptedText, des.CreateDecryptor(Key, Vector))
    End Function

    Private Shared Function Transform(ByVal Text As String, ByVal CryptoTransform As ICryptoTransform) As String

        ' create memory stream to hold transformed string
        Dim stream As New System.IO.MemoryStream
        ' create crypto stream to do transformation 
        Dim cryptoStream As New CryptoStream(stream, CryptoTransform, CryptoStreamMode.Write)
        ' convert string to byte array
        Dim buffer() As Byte = System.Text.Encoding.Default.GetBytes(Text)
        ' write byte array through the crypto stream (performs transformation)
        cryptoStream.Write(buffer, 0, buffer.Length)
        ' end crypto stream processing
        cryptoStream.FlushFinalBlock()
        ' read transformed string in its entirety
        Return System.Text.Encoding.Default.GetString(stream.ToArray())
    End Function
End Class
