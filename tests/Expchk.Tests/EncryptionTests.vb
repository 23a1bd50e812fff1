Imports System.IO
Imports Xunit

Public Class EncryptionTests

    <Fact>
    Public Sub IsExpiredWhenNoDateFileLiesBesideIt()
        ' Precondition for the assertion below: the run's base directory must hold no CIL.007
        ' file.
        Assert.False(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CIL.007")))
        Assert.True(Expchk.Encryption.GetInstance().IsExpired())
    End Sub

End Class
