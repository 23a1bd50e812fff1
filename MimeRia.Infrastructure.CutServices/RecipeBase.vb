' Provides the shared base for cut-optimizer recipes, working in RECIPE_UOM throughout.
' GetRecipeResultsCollection stores the inventory, work-order and prepulled collections, then init
' loads search depth, initial offcut, kerf and guaranteed minimum length from configuration.
' Helpers convert product lengths, build the usable inventory pool and append RecipeResults to a
' collection that is created on first use. OptimizedResults turns that collection into a report in
' DISPLAY_UOM. openLogging and closeLogging bracket a run with a RecipeLog file when configuration
' turns logging on, and RecipeLog picks the folder for that file from configuration.
Option Strict On
Option Explicit On
Imports System.Text
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports UOM = MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library


Public MustInherit Class RecipeBase
    Implements IRecipe
    Public Const LOG_FILENAME As String = "OptimizerOutput.log"
    Public Log As Boolean = False
    Public LogDetail As Boolean = False
    Public NUnitTest As Boolean = False
    ''' <summary>
    ''' Default search depth, used when the SearchDepth setting cannot be read or converted in init.
    ''' </summary>
    Public MaxTheoCombos As Integer = 50
    ''' <summary>
    ''' Pieces whose length after the initial offcut is not above this value are left out of the
    ''' inventory pool; it stays 0 unless init reads the setting.
    ''' </summary>
    Public GuaranteedMinimumLength As Double = 0
    ''' <summary>
    ''' Shared and writable, so changing it affects every recipe instance; all internal lengths,
    ''' kerf and offcut are converted into this unit.
    ''' </summary>
    Public Shared RECIPE_UOM As String = UOM.millimeter.Description.ToString
    Public Shared DISPLAY_UOM As String = UOM.feet.Description.ToString
    Protected pMathFunctions As MathFunctions
    Protected pRecipeType As RecipeType
    Protected pInvProductCollection As Collection
    Protected pWOProductCollection As Collection
    Protected pPrepullCollection As PrepulledPieceCollection
    Protected pRecipeResultsCollection As Collection
    ''' <summary>
    ''' Each instance gets a new RecipeLog, because RecipeLog.GetInstance constructs a fresh object
    ''' on every call.
    ''' </summary>
    Protected pLogger As IEventLogging = RecipeLog.GetInstance
    Protected pInitialOffcut As Double
    Protected pKerf As Double
    Protected pInterimStats As InterimStats
    Protected pUseSortOrderTest As Boolean

    MustOverride Function Results() As String Implements IRecipe.Results

    Protected Sub New()
        pMathFunctions = MathFunctions.GetInstance
        pInterimStats = InterimStats.GetInstance
    End Sub

    Public Function RecipeType() As RecipeType Implements IRecipe.RecipeType
        Return pRecipeType
    End Function

    ''' <summary>
    ''' Stores the three input collections before init and nunitInit run, so those steps and later
    ''' helpers can use them; the base version returns Nothing.
    ''' </summary>
    Public Overridable Function GetRecipeResultsCollection(ByVal invCollection As Collection, _
    ByVal woCollection As Collection _
    , ByVal prepullCollection As PrepulledPieceCollection _
    ) As Collection Implements IRecipe.GetRecipeResultsCollection

        pInvProductCollection = invCollection
        pWOProductCollection = woCollection
        pPrepullCollection = prepullCollection

        init()
        nunitInit()
        Return Nothing


    End Function

    Protected Overridable Sub init()
        ' Each setting has its own Try, so one bad or missing value does not stop the others from
        ' loading; a failed read leaves the field at its previous value.
        Try
            MaxTheoCombos = CInt(ConfigValueFacade.GetInstance.GetConfigValue(Configs.SearchDepth.Name).Value)
        Catch ex As Exception
            ' use default applied above. should never hit here.
        End Try

        Try
            ' The initial offcut setting is read as millimeters and converted to RECIPE_UOM.
            Dim strInitialOffcut As String = ConfigValueFacade.GetInstance.GetConfigValue(Configs.InitialOffcut.Name).Value
            Me.pInitialOffcut = UnitConversion.GetInstance.Convert( _
            CDbl(strInitialOffcut), _
            UOM.millimeter.Description.ToString, _
            RECIPE_UOM.ToString _
            )
        Catch ex As Exception
        End Try

        Try
            ' Kerf comes from the current saw's configuration, also in millimeters.
            Dim strKerf As String = SawFileConfigs.GetInstance.GetCurrentSawKerf.Value
            Dim kerf As Double = CDbl(strKerf)
            pKerf = UnitConversion.GetInstance.Convert( _
                     kerf, _
                     UOM.millimeter.Description.ToString, _
                     RECIPE_UOM.ToString _
                     )
        Catch ex As Exception

        End Try

        ' guaranteed minimum length
        Try
            ' This setting is in inches, unlike offcut and kerf, so it is converted from UOM.inch.
            Dim guaranteedMinimumLengthInInches As String = ConfigValueFacade.GetInstance.GetConfigValue(Configs.GuaranteedMinimumLengthInches.Name).Value
            GuaranteedMinimumLength = UnitConversion.GetInstance.Convert( _
            CDbl(guaranteedMinimumLengthInInches), _
            UOM.inch.Description.ToString, _
            RECIPE_UOM.ToString _
            )
        Catch ex As Exception
            ' use default applied above
        End Try


    End Sub

    Protected Overridable Sub nunitInit()
        NUnitTest.Equals(True)
    End Sub

    Protected Overridable Sub openLogging()
        ' Both flags come from configuration here and are used by CreateInvPool and closeLogging
        ' later, so this must run before those.
        Log = CBool(ConfigValueFacade.GetInstance.GetConfigValue(Configs.OptimizerDoLogging.Name).Value)
        LogDetail = CBool(ConfigValueFacade.GetInstance.GetConfigValue(Configs.ExtendedOptimizerLogging.Name).Value)
        If [Log] Then
            openLogger(pLogger.GetLogPath + LOG_FILENAME)
            startupMsg()
        End If
    End Sub

    Protected Overridable Sub closeLogging()
        If [Log] Then
            ' Writes the derived class's Results text before the ending banner, then closes the
            ' logger.
            LogMsg(Results)
            endingMsg()
            closeLogger()
        End If
    End Sub

    Protected Function AddToResults(ByRef recipeResults As RecipeResults) As Boolean
        ' The results collection is created on first add, so it stays Nothing if nothing was ever
        ' added; the report helpers check for that.
        If pRecipeResultsCollection Is Nothing Then
            pRecipeResultsCollection = New Collection
        End If
        pRecipeResultsCollection.Add(recipeResults)
    End Function

    Protected Function AddToResultsCalcKerfDrop(ByRef recipeResults As RecipeResults) As Boolean
        ' The number of cuts is one fewer than the piece count, e.g. 4 pieces with a 3 mm kerf
        ' give TotalKerf 9.
        recipeResults.TotalKerf = (recipeResults.ProdCnt - 1) * pKerf
        recipeResults.CalcDrop(pKerf)
        ' Drop is negated so that a smaller leftover gives a higher score, e.g. drop 120 scores
        ' -120 and beats drop 400 at -400.
        recipeResults.Score = -recipeResults.DropLen '' IMPORTANT
        AddToResults(recipeResults)
    End Function

    Protected Function GetWOlength(ByRef WOarray As ArrayList, ByVal ix As Integer) As Double
        Return GetWOproductLength(WOarray(ix))
    End Function

    Protected Function GetWOproductLength(ByRef obj As Object) As Double
        ' Casts the untyped ArrayList element so the ProductMetadata overload is chosen.
        Return GetWOproductLength(CType(obj, ProductMetadata))
    End Function

    Protected Function GetWOproductLength(ByRef WOproduct As ProductMetadata) As Double
        Return GetProductLength(WOproduct.Product)
    End Function

    Protected Function GetProductLength(ByRef product As Product) As Double
        ' Converts from the product's own length unit into RECIPE_UOM, so lengths from mixed units
        ' can be compared.
        Return UnitConversion.GetInstance.Convert(product.DecimalLength, product.LengthUOM, RECIPE_UOM)
    End Function

    Protected Function AddRemainingWOpiecesToResultsCollectionAsNotOptimized(ByRef WOarray As ArrayList) As Boolean
        Dim WOix As Integer = 0
        Dim WOmprod As ProductMetadata
        ' Adds one not-optimized result for each unit of quantity. WOix is the element's position
        ' in WOarray, counted from 0.
        For Each WOmprod In WOarray
            For p As Integer = 1 To WOmprod.Product.ProductQty
                AddToRecipeResultsCollectionNotOptimized(WOmprod, WOix)
            Next
            WOix += 1
        Next
        Return True
    End Function

    Protected Sub AddToRecipeResultsCollectionNotOptimized(ByRef WOmprod As ProductMetadata, ByRef WOix As Integer)
        Dim recipeResults As RecipeResults = RecipeResults.GetInstance
        recipeResults.CreateNotOptimizedPiece(WOix, GetWOproductLength(WOmprod))
        AddToResults(recipeResults)
    End Sub

    Protected Function GetLongestInvLength(ByRef InvPoolAdjLengths As ArrayList) As Double
        'get longest
        Dim CandLen As Double
        ' An empty list returns Double.MinValue, so callers get a value below any real length
        ' rather than 0.
        Dim longestFound As Double = Double.MinValue
        For Each CandLen In InvPoolAdjLengths
            If CandLen > longestFound Then
                longestFound = CandLen
            End If
        Next
        Return longestFound
    End Function

    ''' <summary>
    ''' Both pool lists are replaced with new ones through ByRef and filled in step. Entry i of
    ''' InvPoolAdjLengths is the adjusted length of InvPool entry i. Returns False when no product
    ''' qualifies.
    ''' </summary>
    Protected Function CreateInvPool(ByRef InvPool As ArrayList, ByRef InvPoolAdjLengths As ArrayList, ByRef PrefInvProds As ArrayList) As Boolean
        InvPool = New ArrayList
        InvPoolAdjLengths = New ArrayList
        Dim product As Product
        Dim sb As StringBuilder
        Dim adjLen As Double
        '' load up pool of inventory and pool of adjusted lengths (adjusted by the initial offcut)
        '' do not add zero quantity products
        For Each product In PrefInvProds
            ' only add prods greater than initial offcut and greater than minimum length
            If product.ProductQty > 0 AndAlso Me.GetProductLength(product) - Me.pInitialOffcut > Me.GuaranteedMinimumLength Then
                InvPool.Add(product)
                InvPoolAdjLengths.Add(GetProductLength(product) - Me.pInitialOffcut)
            End If
        Next
        If LogDetail Then 'debug
            sb = New StringBuilder
            sb.Append("inventory pool adjusted lengths: ")
            For Each adjLen In InvPoolAdjLengths
                sb.Append(adjLen)
                sb.Append(", ")
            Next
            LogMsg(sb.ToString)
        End If
        If InvPool.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Protected Function SortInvPrefOrder(ByRef invCollection As Collection) As ArrayList
        ' Copies the collection into a new ArrayList, so sorting leaves invCollection in its
        ' original order; the order comes from InvlengthComparer.
        Dim sortedInvArray As ArrayList = New ArrayList(invCollection)
        sortedInvArray.Sort(InvlengthComparer.GetInstance)
        Return sortedInvArray
    End Function

    Protected Sub DisplayInvArray(ByRef al As ArrayList)
        Dim prodD As Product
        Dim sb As New StringBuilder
        sb.Append("Inventory pieces:")
        sb.Append(vbCrLf)
        For Each prodD In al
            sb.Append(prodD.DecimalLength.ToString)
            sb.Append(" ")
            sb.Append(prodD.ProductDescription)
            sb.Append(vbCrLf)
        Next
        sb.Append("end Inventory pieces")
        LogMsg(sb.ToString)
    End Sub

    Protected Sub DisplayWOarray(ByRef al As ArrayList)
        Dim WOproduct As ProductMetadata
        Dim lenUOM As Double
        Dim sb As New StringBuilder
        sb.Append("WorkOrder pieces (length prodDesc outOptType isOutOpt? cart sort qty):")
        sb.Append(vbCrLf)
        For Each WOproduct In al
            lenUOM = GetWOproductLength(WOproduct)
            ' Each line shows the length in RECIPE_UOM and again in DISPLAY_UOM, followed by the
            ' metadata display and quantity.
            sb.Append(lenUOM)
            sb.Append(RECIPE_UOM)
            sb.Append(" ")
            sb.Append(UnitConversion.GetInstance.Convert(lenUOM, RECIPE_UOM, DISPLAY_UOM))
            sb.Append(DISPLAY_UOM)
            sb.Append(" ")
            sb.Append(WOproduct.Display)
            sb.Append(" qty")
            sb.Append(WOproduct.Product.ProductQty)
            sb.Append(vbCrLf)
        Next
        sb.Append("end WorkOrder pieces")
        LogMsg(sb.ToString)
    End Sub

    Protected Function OptimizedResults() As String
        Dim sb As New StringBuilder
        Dim stats As RecipeResultsStatsCollection = RecipeResultsStatsCollection.GetInstance
        ' Any exception while building the report is sent to the exception service, and the text
        ' built up to that point is still returned.
        Try
            sb.Append("Displaying final recipe match results for product ")
            sb.Append(productName())
            sb.Append(Environment.NewLine)
            sb.Append(optimizedPatterns)
            sb.Append(Environment.NewLine)
            sb.Append(stats.CalcStats(pRecipeResultsCollection, pInvProductCollection))
            sb.Append(notOptimizedPatterns)
            sb.Append(Environment.NewLine)
            sb.Append("End of final recipe match results display.")
        Catch ex As Exception
            SYREVAN.ExceptionService.Notify(ex)
        End Try
        Return sb.ToString
    End Function

    Private Function productName() As String
        Dim sb As New StringBuilder
        If Not pWOProductCollection Is Nothing AndAlso _
           pWOProductCollection.Count > 0 Then

            ' Collection indices start at 1, so Item(1) is the first work-order product; the
            ' report names the product after it.
            sb.Append(CType(pWOProductCollection.Item(1), ProductMetadata).Product.ProductID)
            sb.Append(":")
            sb.Append(CType(pWOProductCollection.Item(1), ProductMetadata).Product.ProductDescription)
        Else
            sb.Append("N/A")
        End If
        Return sb.ToString
    End Function

    Private Function optimizedPatterns() As String
        Dim sb As New StringBuilder
        Dim ix As Integer = 0
        If Not pRecipeResultsCollection Is Nothing Then
            ' Only optimized results are numbered here; not-optimized ones are listed separately
            ' by notOptimizedPatterns after the stats.
            For Each res As RecipeResults In pRecipeResultsCollection
                If res.Optimized Then
                    ix += 1
                    sb.Append("   #")
                    sb.Append(ix)
                    sb.Append(". inv length: ")
                    sb.Append(UnitConversion.GetInstance.Convert(res.ProdLen, RECIPE_UOM, DISPLAY_UOM))
                    sb.Append(", initial offcut: ")
                    sb.Append(UnitConversion.GetInstance.Convert(res.InitialOffcut, RECIPE_UOM, DISPLAY_UOM))
                    sb.Append(", combo length: ")
                    sb.Append(UnitConversion.GetInstance.Convert(res.ComboLen, RECIPE_UOM, DISPLAY_UOM))
                    sb.Append(", waste: ")
                    sb.Append(UnitConversion.GetInstance.Convert(res.WasteLen, RECIPE_UOM, DISPLAY_UOM))
                    sb.Append(", drop: ")
                    sb.Append(UnitConversion.GetInstance.Convert(res.DropLen, RECIPE_UOM, DISPLAY_UOM))
                    sb.Append(", total kerf: ")
                    sb.Append(UnitConversion.GetInstance.Convert(res.TotalKerf, RECIPE_UOM, DISPLAY_UOM))
                    sb.Append(", products are: ")
                    ' Walks the result's product indices from GetStartProdIx up to ProdCnt - 1 and
                    ' looks each one up in the work-order collection.
                    For p As Integer = res.GetStartProdIx To res.ProdCnt - 1
                        Dim mprodWO As ProductMetadata = Nothing
                        Try
                            Dim ax() As Integer = res.GetProdIx()
                            Dim ix2 As Integer = ax(p)
                            ' Indices of 0 or less are not looked up in the 1-based Collection;
                            ' they print a placeholder instead.
                            If ix2 > 0 Then

                                mprodWO = CType(pWOProductCollection(ix2), ProductMetadata)
                                sb.Append(UnitConversion.GetInstance.Convert(GetWOproductLength(mprodWO), RECIPE_UOM, DISPLAY_UOM))
                                sb.Append(DISPLAY_UOM)
                                sb.Append(" ")
                                If mprodWO.Cart.Length > 0 Then
                                    sb.Append("[")
                                    sb.Append(mprodWO.Cart)
                                    sb.Append(",")
                                    sb.Append(mprodWO.SortOrder)
                                    sb.Append("]")
                                End If
                            Else
                                sb.Append("(n/a from WO col.)")
                            End If
                        Catch ex As Exception
                            SYREVAN.ExceptionService.Notify(ex)
                        End Try
                        sb.Append(",   ")

                    Next
                    sb.Append(Environment.NewLine)
                End If
            Next
        End If
        Return sb.ToString
    End Function

    Protected Function notOptimizedPatterns() As String
        Dim sb As New StringBuilder
        If Not pRecipeResultsCollection Is Nothing Then
            For Each results As RecipeResults In pRecipeResultsCollection
                If Not results.Optimized Then
                    sb.Append("         Not optimized. length: ")
                    Dim ax() As Integer = results.GetProdIx
                    ' The first entry of the result's product indices is used directly as the
                    ' Collection index of the work-order piece.
                    Dim mprodWO As ProductMetadata = CType(pWOProductCollection(ax(0)), ProductMetadata)
                    sb.Append(UnitConversion.GetInstance.Convert(GetWOproductLength(mprodWO), RECIPE_UOM, DISPLAY_UOM))
                    sb.Append(DISPLAY_UOM)
                    sb.Append(" (recipeResults comboLen ")
                    sb.Append(results.ComboLen)
                    sb.Append(") ")
                    If mprodWO.Cart.Length > 0 Then
                        sb.Append("[")
                        sb.Append(mprodWO.Cart)
                        sb.Append(":")
                        sb.Append(mprodWO.SortOrder)
                        sb.Append("]")
                    End If
                    sb.Append(Environment.NewLine)
                End If
            Next
        End If
        Return sb.ToString
    End Function

#Region "logging methods"
    Protected Function LogMsg(ByVal msg As String) As Boolean
        ' Writing is skipped while the logger is unopened or after closeLogger has released it, so
        ' calls to this method are harmless then.
        If pLogger IsNot Nothing Then
            If pLogger.IsOpen Then
                pLogger.Write(msg + vbCrLf)
            End If
        End If
    End Function

    Protected Function openLogger() As Boolean
        Return pLogger.Open
    End Function

    Protected Function openLogger(ByVal filename As String) As Boolean
        Return pLogger.Open(filename)
    End Function

    Protected Sub closeLogger()
        If Not pLogger Is Nothing Then
            pLogger.Close()
            ' The logger is released here, so after closing, LogMsg writes nothing on this
            ' instance.
            pLogger = Nothing
            GC.Collect()
        End If
    End Sub

    Protected Overridable Sub startupMsg()
        Dim sb As New StringBuilder
        sb.Append("----------------------------------------")
        sb.Append(vbCrLf)
        sb.Append("STARTING OPTIMIZER at ")
        sb.Append(Now())
        sb.Append(vbCrLf)
        LogMsg(sb.ToString)
    End Sub

    Protected Sub endingMsg()
        Dim sb As New StringBuilder
        sb.Append(vbCrLf)
        sb.Append("ENDING OPTIMIZER at ")
        sb.Append(Now())
        sb.Append(vbCrLf)
        sb.Append("----------------------------------------")
        LogMsg(sb.ToString)
    End Sub

#End Region

End Class


''' <summary>
''' An EventLoggingBase logger for optimizer output. GetInstance returns a new instance on each
''' call, and GetLogPath chooses between the output directory and the optimizer logging directory
''' based on the OptimizerUseOutputDirectory setting.
''' </summary>
Public Class RecipeLog
    Inherits EventLoggingBase
    Private Sub New()
    End Sub
    Public Overloads Shared Function GetInstance() As RecipeLog
        Return New RecipeLog
    End Function

    Public Overrides Function GetLogPath() As String
        Dim fname As String
        If CBool(ConfigValueFacade.GetInstance.GetConfigValue(Configs.OptimizerUseOutputDirectory.Name).Value) Then
            fname = OutputDirectory.GetInstance.FinalDirectory
        Else
            fname = OptimizerLoggingDirectory.GetInstance.LoggingDirectory
        End If
        Return fname
    End Function

End Class
