Imports System.IO
Imports MimeRia.Infrastructure.JalriTo
Imports NUnit.Framework

''' <summary>Jobs that the fixtures don't reach, each through MimeRia.Infrastructure.CutServices's own code.</summary>
<TestFixture()> Public Class JobTests

    ''' <summary>A small batch: one cuttable work order of three 2x4 pieces, with 16-foot 2x4s in the infeed.</summary>
    <SetUp()> Public Sub SmallBatch()
        Dim dm As New DataManager(Config.Dsn)
        dm.QueryCriteria.And(JoinPath.TJProduct.Columns.ProductID, 1001)
        If dm.GetTJProductCollection().Count = 0 Then
            dm.QueryCriteria.Clear()
            dm.QueryCriteria.And(JoinPath.ProductGrouping.Columns.ProductGroupingID, 200)
            Dim grouping As ProductGrouping = dm.GetProductGrouping()
            Dim product As TJProduct = dm.NewTJProduct(1001)
            product.ProductGrouping = grouping
            product.ProductLabel = "2x4 SPF #2"
            product.ProductSKU = "2x4 SPF #2"
            product.ParentRelationTJProduct = product
            product.Width = 3.5
            product.ProductDepth = 1.5
            Dim item As TJProductItem = dm.NewTJProductItem()
            item.ProductID = 1001
            item.InStock = 20
            item.Allocated = 0
            item.Length = 192
            item.UnitOfMeasureID = "inch"
            item.Location = "Infeed"
            dm.CommitAll()
        End If
        LoadBatch(String.Concat(Enumerable.Range(1, 3).Select(Function(i) $"<materialListDetail><productDetail><productID>1001</productID><productDescription>2x4 SPF #2</productDescription><productWidth>3.5</productWidth><productDepth>1.5</productDepth></productDetail><unitOfMeasurement>inch</unitOfMeasurement><lengthDetail><decimalLength>{40 * i}</decimalLength><lengthDescription>{40 * i}</lengthDescription></lengthDetail><productQuantity>1</productQuantity><pieceFunction>job</pieceFunction><plotLabel>P{i}</plotLabel><cuttingOperations><leftEndCut><distanceFromFence>0</distanceFromFence><distanceFromTableSurface>0</distanceFromTableSurface><cutAngle>90</cutAngle><bevelAngle>90</bevelAngle></leftEndCut><rightEndCut><distanceFromFence>0</distanceFromFence><distanceFromTableSurface>0</distanceFromTableSurface><cutAngle>90</cutAngle><bevelAngle>90</bevelAngle></rightEndCut></cuttingOperations><markingOperations><plotMemberLabel><textForLabel>P{i}</textForLabel><lengthToMark>0</lengthToMark></plotMemberLabel></markingOperations></materialListDetail>")))
        OptimizerOutputManager.GetInstance.Clear()
    End Sub

    ''' <summary>Loads a batch of one cuttable work order with these material-list details as the work order facade's document.</summary>
    Private Sub LoadBatch(details As String)
        Dim xml As String = Path.GetFullPath("JobTestBatch.xml")
        File.WriteAllText(xml, "<workOrders><workOrder><name>Batch1</name><isCuttable>true</isCuttable>" & details & "</workOrder></workOrders>")
        WorkOrderFacade.GetInstance.XMLDataSet(New XMLDataSet(xml))
    End Sub

    ''' <summary>Optimise and scenario statistics: the batch's dry run makes a scenario for the product whose statistics hold the three pieces (240" in all) cut from two 192" boards, and apart from them the drop that each board leaves.</summary>
    <Test(), Timeout(60000)> Public Sub OptimiseGivesScenarioStatistics()
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Dim stats As Dictionary(Of OptimizerOutputManager.OptimizerOutputKey, ScenarioSummaryData) = CutServicesFacade.GetInstance.GetScenarioSummaryStatisticsForAllDefaultScenarios()
        Dim summary As ScenarioSummaryData = stats.Single(Function(kv) kv.Key.ProductID = "1001").Value
        Assert.AreEqual(3, summary.CutPieceCount)
        Assert.AreEqual(240 * 25.4, summary.TotalCutLength, 0.01)
        Assert.AreEqual(2, summary.InventoryPieceCount)
        Assert.AreEqual(2 * 192 * 25.4, summary.TotalProductlength, 0.01)
        ' A drop on each board: what its pieces, five 8 mm kerfs in all and a 3.5 mm initial off-cut leave.
        Assert.AreEqual(2, summary.DropPieceCount)
        Assert.AreEqual(2 * 192 * 25.4 - 240 * 25.4 - 5 * 8 - 2 * 3.5, summary.TotalDropLength, 0.01)
        Assert.AreEqual(summary.TotalDropLength / summary.TotalProductlength, summary.TotalDropPercent, 0.0001)
    End Sub

    ''' <summary>New scenario from the scenarios screen: a second scenario of the product, optimised again from the infeed's boards, is numbered #2 and holds the batch's pieces.</summary>
    <Test(), Timeout(60000)> Public Sub NewScenarioFromScenariosScreen()
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Dim facade As CutServicesFacade = CutServicesFacade.GetInstance
        Dim key As OptimizerOutputManager.OptimizerOutputKey = facade.CreatNewScenarioViaScenariosScreen("1001", 0, facade.GetAvailableInventoryForProduct("1001"))
        Assert.AreEqual("#2", key.CuttingScenario)
        Assert.IsTrue(facade.IsScenarioValid(key))
        Assert.AreEqual(2, facade.GetScenarioSummaryStatisticsForIndividualScenario(key).InventoryPieceCount)
    End Sub

    ''' <summary>Produce from the batch's dry run: the production order writes the scenario's saw file under a fresh batch folder, and check reads it before the folder goes.</summary>
    Private Sub ProduceSmallBatch(prodOrder As IProdOrder, check As Action(Of String))
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Dim scenario As ProductInventoryAndRecipeResults = DirectCast(OptimizerOutputManager.GetInstance.GetObject(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", "#1")), ProductInventoryAndRecipeResults)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Library.ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.ProductionReportsDirectory.Name).Value = folder & Path.DirectorySeparatorChar
            OutputDirectory.GetInstance.OutputFolderName = "Batch1"
            prodOrder.CreateProdOrder(scenario.RecipeResultsCollection, WorkOrderFacade.GetInstance.GetWOIterator)
            check(folder)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>Produce: the batch's scenario goes through the Hundegger BVX production order, which writes the BVX saw file under the batch folder with one part a piece, in millimetres.</summary>
    <Test(), Timeout(60000)> Public Sub ProduceWritesBvxForSmallBatch()
        Dim bvx As IProdOrder = HundeggerBVX.GetInstance
        ProduceSmallBatch(bvx, Sub(folder)
            StringAssert.StartsWith(folder, bvx.FullyQualifiedFileName)
            Dim doc As New XmlDocument
            doc.LoadXml(File.ReadAllText(bvx.FullyQualifiedFileName))
            CollectionAssert.AreEquivalent({"1016", "2032", "3048"}, doc.SelectNodes("//Part").Cast(Of XmlElement).Select(Function(p) p.GetAttribute("Length")))
        End Sub)
    End Sub

    ''' <summary>Manual cut pattern: Open Scenario shows the batch's scenario #1 under the mouse (the 40" and 120" pieces on one board, the 80" on the other); the 40" piece dragged onto the other board and Create New Scenario make scenario #2 with that pattern, and #1 stays as it was.</summary>
    <Test(), Timeout(60000)> Public Sub ManualCutPatternCommitsTheChangedPattern()
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Dim facade As CutServicesFacade = CutServicesFacade.GetInstance
        Dim created As ScenarioKeyEventArgs = Nothing
        Dim thrown As Exception = Nothing
        Dim onCreated As EventHandler = Sub(s, e) created = CType(e, ScenarioKeyEventArgs)
        Dim onThrown As Threading.ThreadExceptionEventHandler = Sub(s, e) thrown = e.Exception
        AddHandler facade.ScenarioCreatedViaMCP, onCreated
        AddHandler Application.ThreadException, onThrown
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim view As Form = Application.OpenForms.OfType(Of FrmRecipeResultsScenario)().FirstOrDefault(Function(f) f.Visible)
                                   Dim patterns As UserCtrlRecipeResultsCutPatterns = view?.Controls.OfType(Of UserCtrlRecipeResultsCutPatterns)().Single()
                                   ' The boards are laid out when the patterns are first drawn.
                                   Dim boards As RenvoRaPiecePattern = CType(patterns?.IRenderer, RecipeResultsManipulationRenderer)?.BoardList
                                   Dim mouse = Sub(name As String, button As MouseButtons, at As Rectangle) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(patterns, {New MouseEventArgs(button, 1, at.X + at.Width \ 2, at.Y + at.Height \ 2, 0)})
                                   ' The window opens under the mouse: it moves over the patterns before they are first drawn.
                                   If boards Is Nothing AndAlso patterns IsNot Nothing Then mouse("OnMouseMove", MouseButtons.None, patterns.ClientRectangle)
                                   If boards Is Nothing Then Return
                                   timer.Stop()
                                   Dim pieces = Enumerable.Range(0, boards.LevelCount).SelectMany(Function(b) Enumerable.Range(0, boards.Level(b).PieceCount).Select(Function(p) CType(boards.Level(b).Piece(p), PieceRectangleModel)))
                                   Dim moved As PieceRectangleModel = pieces.Single(Function(p) p.Length = 1016)
                                   Dim target As PieceRectangleModel = pieces.Last(Function(p) p.Rectangle.Y <> moved.Rectangle.Y)
                                   mouse("OnMouseMove", MouseButtons.None, moved.Rectangle)
                                   mouse("OnMouseDown", MouseButtons.Left, moved.Rectangle)
                                   mouse("OnMouseMove", MouseButtons.Left, target.Rectangle)
                                   mouse("OnMouseUp", MouseButtons.Left, target.Rectangle)
                                   CType(view.Controls.Find("btnCreateNewScenario", True)(0), Button).PerformClick()
                               End Sub
        timer.Start()
        Try
            facade.LaunchManualCutPatternWindow(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", "#1"), "2x4 SPF #2")
        Finally
            timer.Stop()
            RemoveHandler facade.ScenarioCreatedViaMCP, onCreated
            RemoveHandler Application.ThreadException, onThrown
        End Try
        Assert.IsNull(thrown)
        Assert.AreEqual("#2", created.Key.CuttingScenario)
        ' Each board's pieces (not its drop), in millimetres.
        Dim patternOf = Function(scenario As String) String.Join(" | ", DirectCast(OptimizerOutputManager.GetInstance.GetObject(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", scenario)), ProductInventoryAndRecipeResults) _
            .RecipeResultsCollection.Cast(Of RecipeResults)().Select(Function(r) String.Join(",", r.GetLengths().Where(Function(l) l Mod 1016 = 0).OrderBy(Function(l) l))).OrderBy(Function(b) b))
        Assert.AreEqual("1016,3048 | 2032", patternOf("#1"))
        Assert.AreEqual("1016,2032 | 3048", patternOf("#2"))
    End Sub
    ''' <summary>Optimise, pieces beyond the stock: a detail of fifty 100" pieces with a sort order, against the infeed's twenty 192" boards (one piece a board), keeps all fifty in the scenario, those that no board takes as not optimised.</summary>
    <Test(), Timeout(60000)> Public Sub PiecesThatNoBoardTakesStayInTheScenarioAsNotOptimised()
        LoadBatch("<materialListDetail><jobID>1</jobID><productDetail><productID>1001</productID><productDescription>2x4 SPF #2</productDescription></productDetail><unitOfMeasurement>inch</unitOfMeasurement><lengthDetail><decimalLength>100</decimalLength></lengthDetail><productQuantity>50</productQuantity><pieceFunction>job</pieceFunction><plotLabel>P1</plotLabel><sortOrder>1</sortOrder><outfeedOptimization>External Sort By Unitsize</outfeedOptimization><outfeedCartID>1</outfeedCartID></materialListDetail>")
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Dim results = DirectCast(OptimizerOutputManager.GetInstance.GetObject(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", "#1")), ProductInventoryAndRecipeResults).RecipeResultsCollection.OfType(Of RecipeResults)()
        Assert.AreEqual(50, results.Sum(Function(r) r.GetProdIx().Length))
        Assert.AreEqual(30, results.Where(Function(r) Not r.Optimized).Sum(Function(r) r.GetProdIx().Length))
    End Sub
    ''' <summary>Optimise a piece longer than every board: the 200" piece is reported not optimised, and the scenario's infeed boards all stay in stock.</summary>
    <Test(), Timeout(60000)> Public Sub APieceLongerThanEveryBoardTakesNoBoardFromStock()
        LoadBatch("<materialListDetail><productDetail><productID>1001</productID><productDescription>2x4 SPF #2</productDescription></productDetail><unitOfMeasurement>inch</unitOfMeasurement><lengthDetail><decimalLength>200</decimalLength></lengthDetail><productQuantity>1</productQuantity><pieceFunction>job</pieceFunction><plotLabel>P1</plotLabel></materialListDetail>")
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Dim scenario As ProductInventoryAndRecipeResults = DirectCast(OptimizerOutputManager.GetInstance.GetObject(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", "#1")), ProductInventoryAndRecipeResults)
        Assert.IsFalse(scenario.RecipeResultsCollection.OfType(Of RecipeResults)().Any(Function(r) r.Optimized))
        Assert.IsTrue(scenario.InvProductCollection.Count > 0)
        For Each board As Product In scenario.InvProductCollection
            Assert.AreEqual(board.OriginalProductQty, board.ProductQty)
        Next
    End Sub
    ''' <summary>Produce for a BVN saw: each piece's first part line holds its plot label in a 20-wide name column, so that its comment starts at column 70, and its second part line gives its length, in tenths of a millimetre, in the 6-wide length column at column 50.</summary>
    <Test(), Timeout(60000)> Public Sub ProduceWritesBvnPartLinesInTheirColumns()
        Dim bvn As IProdOrder = HundeggerBVN.GetInstance
        ProduceSmallBatch(bvn, Sub(folder)
            Dim lines As List(Of String) = File.ReadAllLines(bvn.FullyQualifiedFileName).ToList()
            For i As Integer = 1 To 3
                Dim partLine As Integer = lines.FindIndex(Function(l) l.StartsWith($"00000{i} P{i} "))
                Assert.AreEqual(69, lines(partLine).IndexOf("no comment"))
                Assert.AreEqual($" {10160 * i}", lines(partLine + 1).Substring(49, 6))
            Next
        End Sub)
    End Sub
    ''' <summary>Manual cut pattern, one of two pieces of a detail: with the detail's two 40" pieces on one board, taking one of them off the board leaves the other on it.</summary>
    <Test(), Timeout(60000)> Public Sub TakingOneOfTwoPiecesOfADetailOffABoardLeavesTheOther()
        LoadBatch("<materialListDetail><productDetail><productID>1001</productID><productDescription>2x4 SPF #2</productDescription></productDetail><unitOfMeasurement>inch</unitOfMeasurement><lengthDetail><decimalLength>40</decimalLength></lengthDetail><productQuantity>2</productQuantity><pieceFunction>job</pieceFunction><plotLabel>P1</plotLabel></materialListDetail>")
        ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Dim scenario As ProductInventoryAndRecipeResults = DirectCast(OptimizerOutputManager.GetInstance.GetObject(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", "#1")), ProductInventoryAndRecipeResults)
        Dim shown As ProductInventoryAndRecipeResults = DirectCast(scenario.Clone(), ProductInventoryAndRecipeResults)
        Dim board As RecipeResults = shown.RecipeResultsCollection.OfType(Of RecipeResults)().Single(Function(r) r.Optimized)
        Dim detail As Integer = board.GetProdIx()(0)
        Dim model As MasterCutPatternModel = MasterCutPatternModel.GetInstance.Build(shown)
        Dim boardPieces As IMultiPieceModel = model.GetCutPiecePattern().Level(0)
        model.RemovePiece(Enumerable.Range(0, boardPieces.PieceCount).Select(Function(p) CType(boardPieces.Piece(p), PieceRectangleModel)).First(Function(p) p.PieceType = PieceRectangleModel.CutPieceType.CutPiece))
        Assert.AreEqual({detail}, board.GetProdIx())
    End Sub
    ''' <summary>Optimise with board stacking on: two 150" pieces P1 whose first holes match but whose second holes lie at different places are cut from boards of different stacks, so the saw cuts each board's own holes.</summary>
    <Test(), Timeout(60000)> Public Sub BoardsWhosePiecesDifferInOneHoleAreNotStacked()
        Dim hole = Function(along As Integer) $"<rectangularCut><widthOfHole>2</widthOfHole><lengthOfHole>4</lengthOfHole><distanceAlongTheJoist>{along}</distanceAlongTheJoist><distanceFromTopOfJoist>1</distanceFromTopOfJoist></rectangularCut>"
        LoadBatch(String.Concat({30, 60}.Select(Function(along) $"<materialListDetail><productDetail><productID>1001</productID><productDescription>2x4 SPF #2</productDescription><productWidth>1.5</productWidth><productDepth>3.5</productDepth></productDetail><unitOfMeasurement>inch</unitOfMeasurement><lengthDetail><decimalLength>150</decimalLength></lengthDetail><productQuantity>1</productQuantity><pieceFunction>job</pieceFunction><plotLabel>P1</plotLabel><cuttingOperations><leftEndCut><distanceFromFence>0</distanceFromFence><distanceFromTableSurface>0</distanceFromTableSurface><cutAngle>90</cutAngle><bevelAngle>90</bevelAngle></leftEndCut><rightEndCut><distanceFromFence>0</distanceFromFence><distanceFromTableSurface>0</distanceFromTableSurface><cutAngle>90</cutAngle><bevelAngle>90</bevelAngle></rightEndCut>{hole(10)}{hole(along)}</cuttingOperations><markingOperations><plotMemberLabel><textForLabel>P1</textForLabel><lengthToMark>0</lengthToMark></plotMemberLabel></markingOperations></materialListDetail>")))
        Dim stacking = Library.ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.BoardStackingOn.Name)
        Dim loaded As String = stacking.Value
        stacking.Value = "true"
        Try
            ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Finally
            stacking.Value = loaded
        End Try
        Dim boards = DirectCast(OptimizerOutputManager.GetInstance.GetObject(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", "#1")), ProductInventoryAndRecipeResults).RecipeResultsCollection.OfType(Of RecipeResults)().Where(Function(r) r.Optimized).ToList()
        Assert.AreEqual(2, boards.Count)
        Assert.AreNotEqual(boards(0).StackID, boards(1).StackID)
    End Sub
    ''' <summary>Optimise with board stacking on and sort orders to match: two 150" pieces P1 of one job, with sort orders 1 and 2, are cut from boards of different stacks.</summary>
    <Test(), Timeout(60000)> Public Sub BoardsWhosePiecesDifferInSortOrderAreNotStacked()
        LoadBatch(String.Concat({1, 2}.Select(Function(sortOrder) $"<materialListDetail><jobID>1</jobID><productDetail><productID>1001</productID><productDescription>2x4 SPF #2</productDescription><productWidth>1.5</productWidth><productDepth>3.5</productDepth></productDetail><unitOfMeasurement>inch</unitOfMeasurement><lengthDetail><decimalLength>150</decimalLength></lengthDetail><productQuantity>1</productQuantity><pieceFunction>job</pieceFunction><plotLabel>P1</plotLabel><sortOrder>{sortOrder}</sortOrder><cuttingOperations><leftEndCut><distanceFromFence>0</distanceFromFence><distanceFromTableSurface>0</distanceFromTableSurface><cutAngle>90</cutAngle><bevelAngle>90</bevelAngle></leftEndCut><rightEndCut><distanceFromFence>0</distanceFromFence><distanceFromTableSurface>0</distanceFromTableSurface><cutAngle>90</cutAngle><bevelAngle>90</bevelAngle></rightEndCut></cuttingOperations></materialListDetail>")))
        Dim configs = {MimeRia.Infrastructure.Interface.Constants.Configs.BoardStackingOn, MimeRia.Infrastructure.Interface.Constants.Configs.AllowStackingSortOrderMatch}.Select(Function(c) Library.ConfigValueFacade.GetInstance.GetConfigValue(c.Name)).ToList()
        Dim loaded As List(Of String) = configs.Select(Function(c) CStr(c.Value)).ToList()
        configs.ForEach(Sub(c) c.Value = "true")
        Try
            ProdRunFactory.GetInstance().GetProdRun(ProdRunTypes.ScheduleProdRun.Name).DryRun(CutServicesFacade.WorkStation, "")
        Finally
            For i As Integer = 0 To configs.Count - 1
                configs(i).Value = loaded(i)
            Next
        End Try
        Dim boards = DirectCast(OptimizerOutputManager.GetInstance.GetObject(OptimizerOutputManager.OptimizerOutputKey.GetInstance("1001", "#1")), ProductInventoryAndRecipeResults).RecipeResultsCollection.OfType(Of RecipeResults)().Where(Function(r) r.Optimized).ToList()
        Assert.AreEqual(2, boards.Count)
        Assert.AreNotEqual(boards(0).StackID, boards(1).StackID)
    End Sub
End Class
