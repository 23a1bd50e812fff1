Option Strict On

Imports NUnit.Framework

<TestFixture()> Public Class SawFileStrategyTests


    <Test()> Public Sub GetStrategy()
        ' Passes when GetInstance returns anything other than Nothing.
        Dim lStrategy As ISawFileStrategy = HundeggerBVXStrategy.GetInstance
        If lStrategy Is Nothing Then
            Assert.IsTrue(False)
        Else
            Assert.IsTrue(True)
        End If
    End Sub

    ''' <summary>
    ''' The Ignore attribute keeps this from running. It calls Execute with an empty results
    ''' collection and Nothing as the fourth argument, and expects CBool of the result to be True.
    ''' </summary>
    <Ignore("Obsolete for Real Strategies")> Public Sub ExecuteStrategy()
        ' This is a test and is not dynamic
        '  It exists to provide a path for certain coders.
        '  It does not need to be perfect

        'RecipeResults(s) passed as collection to the Strategy
        ' The pattern passed to the factory, builds new RecipeResults given to the Strategy
        ' In order to build Production Orders
        '  The Strategy then uses a Formatter to Format Production Orders
        '   to Stock Sawfile Text
        ' The Stock Sawfile Text is given to the BLIP, BLIP AppendText(String)
        'BLIP does its duty of writing to the SawfileDrive, as designated by configBLIP
        Dim lRecipeResultsCol As New Collection

        '---Set up Drivers to be given to the chain of responsibility

        Dim lBLIP As IBLIP = HundeggerBLIP.GetInstance
        ' The formatter and strategy are the BVX pair, and the BLIP is the Hundegger writer.
        Dim lSawFileFormatter As ISawFileFormatter = HundeggerBVXFormatter.GetInstance
        Dim lSawFileStrategy As ISawFileStrategy = HundeggerBVXStrategy.GetInstance

        'execute strategy
        Assert.IsTrue(CBool(lSawFileStrategy.Execute(lBLIP, lSawFileFormatter, lRecipeResultsCol, Nothing)))

    End Sub

End Class
