' Fixture that only loads configuration in SetUp and defines no tests.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class SawFileFormatterTests


    <SetUp()> Public Sub Init()

        ConfigValueFacade.GetInstance.LoadConfig()
    End Sub

End Class
