' Before each test, Init obtains the CutServiceSetup instance and then has ConfigValueFacade load
' configuration values; the fixture declares no tests.
Imports MagicLibrary_OptiFab
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class PhysicalModelTests

    <SetUp()> Public Sub Init()
        CutServiceSetup.GetInstance()

        ConfigValueFacade.GetInstance.LoadConfig()

    End Sub

End Class
