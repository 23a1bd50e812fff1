Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class LabelerTests

    ' Setup
    <SetUp()> Sub Init()

        ' Same setup as the other label fixtures, run before each test.
        CutServiceSetup.GetInstance()
        ConfigValueFacade.GetInstance.LoadConfig()

    End Sub

End Class
