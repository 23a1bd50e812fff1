' Checks per-character widths reported by the FS32 saw font for the normal text direction,
' expecting 30 for W and 20 for the ampersand. After SetUp loads configuration, each test builds
' the font for that direction before querying widths.
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library

<TestFixture()> Public Class SawFontTests

    <SetUp()> Public Sub Init()
        ConfigValueFacade.GetInstance.LoadConfig()
    End Sub

    <Test()> Public Sub TestVariableWidthFont()
        'build the Font
        Dim lSawFont As ISawFont = SawFontFS32.GetInstance
        lSawFont.Build(TextDirections.Normal)
        'Get the variable width of the char 'W'

        Assert.AreEqual(30, lSawFont.GetVariableCharWidth("W", TextDirections.Normal))
    End Sub

    <Test()> Public Sub TestSpecialCharacters()
        'build the Font
        Dim lSawFont As ISawFont = SawFontFS32.GetInstance
        lSawFont.Build(TextDirections.Normal)
        Assert.AreEqual(20, lSawFont.GetVariableCharWidth("&", TextDirections.Normal))

    End Sub

End Class
