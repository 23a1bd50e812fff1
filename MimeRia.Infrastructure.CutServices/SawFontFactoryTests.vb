Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

''' <summary>
''' Checks that the saw font factory gives the Large font the expected height and width for normal
''' text, and the same two values exchanged for vertical-left text.
''' </summary>
<TestFixture()> Public Class SawFontFactoryTests

    <SetUp()> Public Sub Init()

        ' NUnit runs this before each test, so the configuration is loaded before any test asks
        ' the factory for a font.
        ConfigValueFacade.GetInstance.LoadConfig()
    End Sub

    <Test()> Public Sub GetHorizontalSawFont()

        Dim lRetSawFont As ISawFont
        Dim lSawFontFactory As SawFontFactory = SawFontFactory.GetInstance
        ' The Large font in Normal direction is 30 high and 25 wide.
        lRetSawFont = lSawFontFactory.GetSawFont(SawFontTypes.Large, TextDirections.Normal)
        ' NUnit's AreEqual takes the expected value first and the actual value second.
        Assert.AreEqual(30, lRetSawFont.FontHeight)
        Assert.AreEqual(25, lRetSawFont.FontWidth)
    End Sub

    <Test()> Public Sub GetVerticalSawFont()

        Dim lRetSawFont As ISawFont
        Dim lSawFontFactory As SawFontFactory = SawFontFactory.GetInstance
        ' VerticalLeft swaps the two values, giving 25 high and 30 wide.
        lRetSawFont = lSawFontFactory.GetSawFont(SawFontTypes.Large, TextDirections.VerticalLeft)
        Assert.AreEqual(25, lRetSawFont.FontHeight)
        Assert.AreEqual(30, lRetSawFont.FontWidth)

    End Sub
End Class
