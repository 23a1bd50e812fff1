''' <summary>
''' Reads an encrypted expiration date from a file in the application's base folder and reports
''' whether that date has passed and how many days remain. A private constructor means callers get
''' the one shared instance through GetInstance. Each query reopens and decrypts the file, and any
''' failure yields a date in 1900, which counts as expired.
''' </summary>
Public Class Encryption

    Const KILL_DATE_FILE As String = "CIL.007"

    Private objEncryptor As New Encryptor

    Private Shared encrypt As Encryption
    Private Sub New()

    End Sub
    Public Shared Function GetInstance() As Encryption
        If encrypt Is Nothing Then
            encrypt = New Encryption
        End If
        Return encrypt
    End Function

    Public Function IsExpired() As Boolean
        If Date.Now > GetExpirationDate() Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' With 2 days and 5 hours left, Subtract gives Days of 2, so this returns 3.
    ''' </summary>
    Public Function DaysToExpiration() As Integer
        'since we are keyed to days, going from midnight through midnight, need to add 1
        Return GetExpirationDate.Subtract(Date.Now).Days + 1
    End Function
    Private Function GetExpirationDate() As Date
        Dim filePath As String = String.Concat(AppDomain.CurrentDomain.BaseDirectory, "\", KILL_DATE_FILE)
        Try
            Dim fs As IO.FileStream = IO.File.Open(filePath, System.IO.FileMode.Open)
            If fs Is Nothing Then Return New Date(1900, 1, 1)
            ' A decryption or date conversion error raised in the overload also lands in the Catch
            ' below.
            Return GetExpirationDate(fs)
        Catch ex As Exception
            'prob a file access error (locked, etc)
            Return New Date(1900, 1, 1)
        End Try
    End Function
    Private Function GetExpirationDate(ByVal fs As IO.FileStream) As Date
        Const BUFSIZE As Integer = 1024
        Dim bytesRead As Integer
        Dim buffer(BUFSIZE) As Byte
        Dim sb As New System.Text.StringBuilder
        ' The buffer holds BUFSIZE plus one bytes, since VB array bounds are inclusive.
        Dim numRead As Integer = fs.Read(buffer, 0, buffer.Length())
        While numRead > 0
            sb.Append(System.Text.Encoding.Default.GetString(buffer, bytesRead, numRead))
            bytesRead += numRead
            numRead = fs.Read(buffer, 0, buffer.Length())
        End While
        'decrypt
        Dim strKilldate As String = Encryptor.Decrypt(sb.ToString())
        fs.Close()
        'if conversion fails, eat the exception, let it propogate to caller
        Return Convert.ToDateTime(strKilldate)
    End Function
End Class
