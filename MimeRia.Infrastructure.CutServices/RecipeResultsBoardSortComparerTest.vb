' Runs the board-sort decorator over RecipeResults collections against a work order loaded from a
' test XML file. SetUp builds the cut-service singletons, loads configuration, then installs the
' XML data set on the work order facade. Tests build their own collections through
' createRecipeResults, and TearDown drops the collection. Two of the three tests print results
' rather than assert them.
Imports System.Xml
Imports NUnit.Framework
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.Constants

<TestFixture()> Public Class RecipeResultsBoardSortComparerTest

    Private _reciperesultsort As RecipeResultsBoardSortDecorator
    Private _reciperesultComp As RecipeResultsBoardSortComparer
    Private _BoardSortLocation As String
    Private _WOF As WorkOrderFacade = WorkOrderFacade.GetInstance
    Private RecipeResultsCollection As New Collection


    Public Sub New()
        MyBase.New()
    End Sub

    <SetUp()> Public Sub Init()

        ' Cut-service setup and the config load must run before the decorator and comparer are
        ' fetched and before the sort config value is read.
        CutServiceSetup.GetInstance()

        ConfigValueFacade.GetInstance.LoadConfig()

        _reciperesultsort = RecipeResultsBoardSortDecorator.GetInstance
        _reciperesultComp = RecipeResultsBoardSortComparer.GetInstance
        _BoardSortLocation = ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.Sort.Name).Value()

        _WOF = WorkOrderFacade.GetInstance
        ' Loads the test work order XML together with its schema file; the iterators in every test
        ' come from this data set.
        _WOF.XMLDataSet(New XMLDataSet("workOrder.xsd", "NUnitPerfectFitTestWorkOrder.xml"))

    End Sub

    ''' <summary>
    ''' Moves to the first work order, reads its material-list outfeed optimization and prints
    ''' whether it is "None". With no assertion, it passes unless a call throws.
    ''' </summary>
    <Test()> Public Sub TestTureOrFalse()


        Dim lWoIt As XPath.XPathNodeIterator = _WOF.GetWOIterator
        lWoIt.MoveNext()
        Dim lMLDetailIt As XPath.XPathNodeIterator = _WOF.GetMaterialListDetailIterator(lWoIt)
        Dim lML As String = _WOF.GetMLOutfeedOptimization(lMLDetailIt)

        If lML = "None" Then
            Console.WriteLine("Outfeed optimization is None : True")
        Else
            Console.WriteLine("Outfeed optimization is None : False")
        End If

    End Sub

    ''' <summary>
    ''' Only InvIx, ProdLen and Optimized are set, so the sort tests vary just the length and the
    ''' optimized flag.
    ''' </summary>
    Private Function createRecipeResults(ByVal prodlen As Double, ByVal blnOptimized As Boolean) As RecipeResults

        Dim lRcrsults As RecipeResults = RecipeResults.GetInstance
        lRcrsults.InvIx = -1
        lRcrsults.ProdLen = prodlen
        lRcrsults.Optimized = blnOptimized
        Return lRcrsults
    End Function

    <Test()> Public Sub VerifyCanDecorate()

        RecipeResultsCollection = New Collection
        RecipeResultsCollection.Add(createRecipeResults(10, True))

        Dim lWoIt As XPath.XPathNodeIterator = _WOF.GetWOIterator
        ' The iterator is passed before any MoveNext, unlike in TestTureOrFalse, along with a
        ' one-item collection holding an optimized result.
        Assert.IsTrue(RecipeResultsBoardSortDecorator.GetInstance.VerifyCanDecorate(RecipeResultsCollection, lWoIt))
        Console.WriteLine(RecipeResultsBoardSortDecorator.GetInstance.VerifyCanDecorate(RecipeResultsCollection, lWoIt))
    End Sub

    ''' <summary>
    ''' Adds ten results with ProdLen 10 down to 1, all optimized except lengths 1 and 5. The return
    ''' of Decorate is ignored, so the printed lengths show only what it did to the passed
    ''' collection.
    ''' </summary>
    <Test()> Public Sub RecipeResultBoardSortCompare()

        RecipeResultsCollection = New Collection

        Dim RecipeResults1 As RecipeResults = createRecipeResults(10, True)
        RecipeResultsCollection.Add(RecipeResults1)
        Dim RecipeResults2 As RecipeResults = createRecipeResults(1, False)
        RecipeResultsCollection.Add(RecipeResults2)


        Dim RecipeResults3 As RecipeResults = createRecipeResults(9, True)
        RecipeResultsCollection.Add(RecipeResults3)


        Dim RecipeResults4 As RecipeResults = createRecipeResults(8, True)
        RecipeResultsCollection.Add(RecipeResults4)


        Dim RecipeResults5 As RecipeResults = createRecipeResults(7, True)

        RecipeResultsCollection.Add(RecipeResults5)

        Dim RecipeResults6 As RecipeResults = createRecipeResults(6, True)
        RecipeResultsCollection.Add(RecipeResults6)

        Dim RecipeResults7 As RecipeResults = createRecipeResults(5, False)
        RecipeResultsCollection.Add(RecipeResults7)

        Dim RecipeResults8 As RecipeResults = createRecipeResults(4, True)
        RecipeResultsCollection.Add(RecipeResults8)

        Dim RecipeResults9 As RecipeResults = createRecipeResults(3, True)
        RecipeResultsCollection.Add(RecipeResults9)

        Dim RecipeResults10 As RecipeResults = createRecipeResults(2, True)
        RecipeResultsCollection.Add(RecipeResults10)

        RecipeResultsBoardSortDecorator.GetInstance.Decorate(RecipeResultsCollection)

        For Each result As RecipeResults In RecipeResultsCollection
            Console.WriteLine(result.ProdLen)
        Next
    End Sub

    ''' <summary>
    ''' Fails with message when IndexOf finds no occurrence of expected in actual.
    ''' </summary>
    Public Sub AssertStringContains(ByVal expected As String, ByVal actual As String, _
                                    ByVal message As String)
        If (actual.IndexOf(expected) < 0) Then
            Assert.Fail(message)
        End If
    End Sub

    <TearDown()> Public Sub Dispose()
        RecipeResultsCollection = Nothing
    End Sub
End Class
