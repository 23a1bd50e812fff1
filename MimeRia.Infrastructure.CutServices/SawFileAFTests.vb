' Checks that the saw-file abstract factory returns a factory for the HundeggerBVX order type, and
' that this factory hands out a strategy, a formatter and a BLIP. Configuration is loaded before
' each test. Each test fails only when the returned object is Nothing or a call throws.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class SawFileAFTests

    <SetUp()> Public Sub Init()

        ConfigValueFacade.GetInstance.LoadConfig()
    End Sub

    <Test()> Public Sub GetAbstractFactory()

        Dim lSawFileAF As ISawFileAF = SawFileAF.GetSawFileAF(ProdOrderType.HundeggerBVX)
        If lSawFileAF Is Nothing Then
            Assert.IsTrue(False)
        Else
            Assert.IsTrue(True)
        End If
    End Sub

    <Test()> Public Sub GetStrategy()

        ' Chained on the factory, so a Nothing factory fails this test with an exception rather
        ' than through the assertion.
        Dim lStrategy As ISawFileStrategy = SawFileAF.GetSawFileAF(ProdOrderType.HundeggerBVX).GetSawFileStrategy
        If lStrategy Is Nothing Then
            Assert.IsTrue(False)
        Else
            Assert.IsTrue(True)
        End If

    End Sub

    <Test()> Public Sub GetFormatter()

        Dim lFormatter As ISawFileFormatter = SawFileAF.GetSawFileAF(ProdOrderType.HundeggerBVX).GetSawFileFormatter
        If lFormatter Is Nothing Then
            Assert.IsTrue(False)
        Else
            Assert.IsTrue(True)
        End If

    End Sub
    <Test()> Public Sub GetBLIP()

        Dim lBLIP As IBLIP = SawFileAF.GetSawFileAF(ProdOrderType.HundeggerBVX).GetBLIP
        If lBLIP Is Nothing Then
            Assert.IsTrue(False)
        Else
            Assert.IsTrue(True)
        End If

    End Sub
End Class
