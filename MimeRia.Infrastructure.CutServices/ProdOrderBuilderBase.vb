' Shared base for builders that turn one product's work order into production orders. It locates
' the work order and its material list rows, fills the ratings dictionary that drives stock,
' recipe and prod-order selection, expands the rows into a work order product collection, and
' gathers cut inventory. Build runs these steps in a fixed order, and each step reads fields the
' earlier ones filled: the iterators come before the dictionary, and the dictionary comes before
' any selector. Derived classes supply the last step. After optimization, CheckOptimized stores
' the recipe results and reports rejects, and CreateProdOrders then writes one file per prod
' order.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices

Public MustInherit Class ProdOrderBuilderBase
    Implements IProdOrderBuilder

    ''' <summary>
    ''' Used as the second part of the cache key for noncuttable work orders in
    ''' GetInvProductAndWOProduct.
    ''' </summary>
    Protected Const NONCUTTABLE As String = "Noncuttable"
    Protected Const CUTTINGSCENARIO As String = "#1"

    Protected pWorkOrderFacade As WorkOrderFacade
    Protected pRatingsDictionary As RatingsDictionary
    Protected pWOIter As XPath.XPathNodeIterator
    ''' <summary>
    ''' GetWOProductCollection moves this iterator forward until MoveNext fails and never resets it,
    ''' so GetStockResourceCollection and GetInvProductAndWOProduct read ML values from wherever
    ''' that loop left it.
    ''' </summary>
    Protected pMLIter As XPath.XPathNodeIterator
    Protected pRecipeResourceCollection As ResourceCollection
    Protected pProdOrderResourceCollection As ResourceCollection
    ''' <summary>
    ''' Cut inventory. It is filled only while it is Nothing, so a collection assigned through
    ''' InvProductCollection before Build is used as is.
    ''' </summary>
    Protected pInvProductCollection As Collection
    Protected pWOProductCollection As Collection
    Protected pRecipeResultsCollection As Collection
    Protected pPrepullCollection As PrepulledPieceCollection
    Protected pFileNames As ArrayList
    Protected pOptimizerRejects As ArrayList

    ''' <summary>
    ''' The last step of Build; it runs only after the recipe and prod-order resource collections
    ''' exist.
    ''' </summary>
    Protected MustOverride Sub ProcessRecipeResourceCollection()

    ''' <summary>
    ''' Only the two lists start out created, so FileNames and OptimizerRejects are never Nothing;
    ''' every other collection stays Nothing until Build or a setter fills it.
    ''' </summary>
    Protected Sub New()
        pWorkOrderFacade = WorkOrderFacade.GetInstance
        pFileNames = New ArrayList
        pOptimizerRejects = New ArrayList
    End Sub

    ''' <summary>
    ''' An iterator set here before Build makes GetMLIterator keep it instead of looking the work
    ''' order up by product ID.
    ''' </summary>
    Public WriteOnly Property WOIter() As XPath.XPathNodeIterator
        Set(ByVal Value As XPath.XPathNodeIterator)
            pWOIter = Value
        End Set
    End Property

    Public WriteOnly Property MLIter() As XPath.XPathNodeIterator
        Set(ByVal Value As XPath.XPathNodeIterator)
            pMLIter = Value
        End Set
    End Property

    Public ReadOnly Property WOProductCollection() As Collection Implements IProdOrderBuilder.WOProductCollection
        Get
            Return pWOProductCollection
        End Get
    End Property

    Public Property InvProductCollection() As Collection Implements IProdOrderBuilder.InvProductCollection
        Get
            Return pInvProductCollection
        End Get

        Set(ByVal Value As Collection)
            pInvProductCollection = Value
        End Set
    End Property

    Public ReadOnly Property RecipeResultsCollection() As Collection Implements IProdOrderBuilder.RecipeResultsCollection
        Get
            Return pRecipeResultsCollection
        End Get
    End Property

    Public ReadOnly Property PrepullCollection() As PrepulledPieceCollection Implements IProdOrderBuilder.PrepullCollection
        Get
            Return pPrepullCollection
        End Get
    End Property

    Public Property RatingsDictionary() As RatingsDictionary Implements IProdOrderBuilder.RatingsDictionary
        Get
            Return pRatingsDictionary
        End Get

        Set(ByVal Value As RatingsDictionary)
            pRatingsDictionary = Value
        End Set
    End Property

    Public ReadOnly Property FileNames() As ArrayList Implements IProdOrderBuilder.FileNames
        Get
            Return pFileNames
        End Get
    End Property

    Public ReadOnly Property OptimizerRejects() As ArrayList Implements IProdOrderBuilder.OptimizerRejects
        Get
            Return pOptimizerRejects
        End Get
    End Property

    ''' <summary>
    ''' The order matters. Every step reads the iterators, and the stock, recipe and prod-order
    ''' selectors all take the ratings dictionary built second. An exception is passed to
    ''' SYREVAN.ExceptionService.Notify and Build returns False. Fields set by earlier steps keep their
    ''' values.
    ''' </summary>
    Public Overridable Function Build(ByVal workStation As String, ByVal productID As String) As Boolean Implements IProdOrderBuilder.Build
        Try
            GetMLIterator(productID)
            InitRatingsDictionary(workStation)
            ' GetWOProductCollection catches its own exceptions and returns False, so this check
            ' is what stops Build from running the selectors without a product collection.
            If Not GetWOProductCollection() Then Return False
            GetStockResourceCollection()
            GetRecipeResourceCollection()
            GetProdOrderResourceCollection()
            ProcessRecipeResourceCollection()
        Catch e As Exception
            SYREVAN.ExceptionService.Notify(e)
            Return False
        End Try
        Return True
    End Function

    '--------------------------------------------------------
    'Purpose: Sets WOProductCollection property.  Contains
    '         work order products broken down into qty
    '         of 1.
    'Returns: Boolean
    '--------------------------------------------------------
    Public Overridable Function GetWOProductCollection() As Boolean
        Dim thisCollection As Collection
        Dim thisWOCollection As WOCollectionStrategy
        Dim thisDetail As ProductMetadata
        Try
            ' Each material list row becomes one ProductMetadata. Only rows whose piece function
            ' is Job or empty are kept, so rows already given another function, such as Prepull,
            ' are left out of cutting.
            thisCollection = New Collection
            ' The body runs before the first MoveNext, so the iterator must already sit on the
            ' first row.
            Do
                thisDetail = ProductMetadata.GetInstance
                With thisDetail
                    .JobID = pWorkOrderFacade.GetMLJobID(pMLIter)
                    .OutfeedOptimization = pWorkOrderFacade.GetMLOutfeedOptimization(pMLIter)
                    .SortOrder = pWorkOrderFacade.GetMLSortOrder(pMLIter)
                    .Cart = pWorkOrderFacade.GetCartKey(pMLIter)
                End With
                With thisDetail.Product
                    .ProductDescription = pWorkOrderFacade.GetMLProductDescription(pMLIter)
                    .LengthUOM = pWorkOrderFacade.GetMLUnitOfMeasurement(pMLIter)
                    .DecimalLength = pWorkOrderFacade.GetMLDecimalLength(pMLIter)
                    .ProductQty = pWorkOrderFacade.GetMLProductQuantity(pMLIter)
                End With
                If (pWorkOrderFacade.GetMLPieceFunction(pMLIter).Equals(PieceFunctionTypes.Job.Description) OrElse
                   pWorkOrderFacade.GetMLPieceFunction(pMLIter).Length = 0) Then
                    thisCollection.Add(thisDetail)
                End If
            Loop Until pMLIter.MoveNext = False

            ' Turning the kept rows into the final WOProductCollection is handed to a strategy
            ' chosen by the work order's cuttable status.
            If pWorkOrderFacade.WOIsCuttable(pWOIter) Then
                thisWOCollection = WOCollectionCuttable.GetInstance
            Else
                thisWOCollection = WOCollectionNonCuttable.GetInstance
            End If

            pWOProductCollection = thisWOCollection.GetWOCollection(thisCollection)

        Catch e As Exception
            SYREVAN.ExceptionService.Notify(e)
            Return False
        End Try
        Return True
    End Function

    '--------------------------------------------------------
    'Purpose: Creates InvProductCollection (cut inventory).
    '--------------------------------------------------------
    Public Overridable Sub GetStockResourceCollection()
        ' Inventory is gathered once per builder: a second Build keeps the first collection even
        ' if productID differs.
        If pInvProductCollection Is Nothing Then
            Dim thisProductID As String = pWorkOrderFacade.GetMLProductID(pMLIter)
            Dim thisProductDescription As String = pWorkOrderFacade.GetMLProductDescription(pMLIter)
            Dim selectedLocations As ArrayList = GetSelectedLocations(Constants.Configs.CutInputLocation.Name)
            ' The workstation prototype is fetched three times by the name stored in the ratings
            ' dictionary, so InitRatingsDictionary must already have run. The infeed locations are
            ' also the locations the stock is drawn from below.
            DirectCast(ProtoManager.GetInstance().GetPrototype(ProtoTypes.WorkStation.ToString, DirectCast(pRatingsDictionary(RatingParameter.WorkStation.ToString), String)), IWorkStation).InfeedLocations = selectedLocations
            DirectCast(ProtoManager.GetInstance().GetPrototype(ProtoTypes.WorkStation.ToString, DirectCast(pRatingsDictionary(RatingParameter.WorkStation.ToString), String)), IWorkStation).OutfeedLocations = GetSelectedLocations(Constants.Configs.CutOutputLocation.Name)
            DirectCast(ProtoManager.GetInstance().GetPrototype(ProtoTypes.WorkStation.ToString, DirectCast(pRatingsDictionary(RatingParameter.WorkStation.ToString), String)), IWorkStation).AltOutfeedLocations = GetSelectedLocations(Constants.Configs.CutAlternateOutputLocation.Name)
            pInvProductCollection = StockCollection.GetInstance.GetProducts(thisProductID, thisProductDescription, StockSelector.GetInstance().GetResource(pRatingsDictionary), selectedLocations)
        End If
    End Sub

    Public Function CheckOptimized(ByRef rrCollection As Collection) As Boolean Implements IProdOrderBuilder.CheckOptimized
        ' This replaces any stored results with the argument, and CreateProdOrders later writes
        ' from whatever is stored here.
        pRecipeResultsCollection = rrCollection
        Return CheckForRejects()
    End Function

    Protected Sub GetMLIterator(ByVal productID As String)
        ' Each iterator is looked up only when it was not set through its property, and the ML
        ' iterator is taken from whichever work order iterator is then in place.
        If pWOIter Is Nothing Then
            pWOIter = pWorkOrderFacade.GetWOIteratorByProduct(productID)
        End If
        If pMLIter Is Nothing Then
            pMLIter = pWorkOrderFacade.GetMaterialListDetailIterator(pWOIter)
        End If
    End Sub

    Protected Sub InitRatingsDictionary(ByVal workStation As String)
        ' A dictionary assigned before Build is reused; otherwise it comes from the workstation's
        ' process. In both cases the entries below are overwritten from current configuration on
        ' every call.
        If pRatingsDictionary Is Nothing Then
            pRatingsDictionary = DirectCast(ProtoManager.GetInstance.GetPrototype(ProtoTypes.WorkStation.ToString, workStation), IWorkStation).GetProcess.SchedInvRatings
        End If
        ' Add would throw on a key that already exists, hence the Contains check; assigning
        ' through Item covers the existing key.
        If Not pRatingsDictionary.Contains(RatingParameter.SawType.ToString) Then
            pRatingsDictionary.Add(RatingParameter.SawType.ToString, ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.TargetSawType.Name).Value)
        Else
            pRatingsDictionary.Item(RatingParameter.SawType.ToString) = ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.TargetSawType.Name).Value
        End If

        If Not pRatingsDictionary.Contains(RatingParameter.isCuttable.ToString) Then
            pRatingsDictionary.Add(RatingParameter.isCuttable.ToString, pWorkOrderFacade.WOIsCuttable(pWOIter))
        Else
            pRatingsDictionary.Item(RatingParameter.isCuttable.ToString) = pWorkOrderFacade.WOIsCuttable(pWOIter)
        End If
        'need to put in OptFlag into rating dictionary so only optimitzed items will be scheduled
        If Not pRatingsDictionary.Contains(RatingParameter.UseOptimizer.ToString) Then
            pRatingsDictionary.Add(RatingParameter.UseOptimizer.ToString, CBool(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.RunOptimizer.Name).Value))
        Else
            pRatingsDictionary.Item(RatingParameter.UseOptimizer.ToString) = CBool(ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.RunOptimizer.Name).Value)
        End If

        ' The flag is a local set to True, so the four Create ratings are always taken from
        ' configuration and the False branch does not run.
        Dim tempOptimizerFlag As Boolean = True
        If tempOptimizerFlag Then
            pRatingsDictionary.Item(RatingParameter.CreateHundeggerNonOpt.ToString) = CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HundeggerBVN.Name).Value)
            pRatingsDictionary.Item(RatingParameter.CreateHundeggerOpt.ToString) = CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.HundeggerBVX.Name).Value)
            pRatingsDictionary.Item(RatingParameter.CreateAlpineNonOpt.ToString) = CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AlpineLST.Name).Value)
            pRatingsDictionary.Item(RatingParameter.CreateAlpineOpt.ToString) = CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.AlpineOptimized.Name).Value)

        Else
            pRatingsDictionary.Item(RatingParameter.CreateHundeggerNonOpt.ToString) = False
            pRatingsDictionary.Item(RatingParameter.CreateHundeggerOpt.ToString) = False
            pRatingsDictionary.Item(RatingParameter.CreateAlpineNonOpt.ToString) = False
            pRatingsDictionary.Item(RatingParameter.CreateAlpineOpt.ToString) = False

        End If
    End Sub

    '--------------------------------------------------------
    'Purpose: Creates recipe resource collection.
    '--------------------------------------------------------
    Protected Sub GetRecipeResourceCollection()
        pRecipeResourceCollection = RecipeSelector.GetInstance().GetResource(pRatingsDictionary)
        DisplayEligibleRecipes()
    End Sub

    Protected Sub GetProdOrderResourceCollection()
        pProdOrderResourceCollection = ProdOrderSelector.GetInstance().GetResource(pRatingsDictionary)
    End Sub

    Protected Sub CreateProdOrders()
        Dim thisProdOrder As IProdOrder
        ' Each selected prod order writes its output from the stored recipe results and the work
        ' order iterator, so CheckOptimized must have stored results first. FileNames is never
        ' cleared, so repeated calls append further names.
        For Each thisProdOrder In pProdOrderResourceCollection
            thisProdOrder.CreateProdOrder(pRecipeResultsCollection, pWOIter)
            pFileNames.Add(thisProdOrder.FullyQualifiedFileName)
        Next
    End Sub

    '--------------------------------------------------------
    'Purpose: Displays the recipes that have been selected
    '         from the recipe table.
    'Returns: Boolean
    '--------------------------------------------------------
    Protected Function DisplayEligibleRecipes() As Boolean
        Dim thisRecipe As IRecipe
        For Each thisRecipe In pRecipeResourceCollection
        Next
    End Function

    '--------------------------------------------------------
    'Purpose: Checks the RecipeResultsCollection to make sure
    '         that each product has successfully been optimized.
    'Returns: Boolean
    '--------------------------------------------------------
    Protected Function CheckForRejects() As Boolean
        ' A missing or empty result collection counts as success. Only RecipeResults entries are
        ' inspected; other objects are passed over.
        If pRecipeResultsCollection Is Nothing OrElse
           pRecipeResultsCollection.Count = 0 Then Return True

        Dim resultsEnum As IEnumerator = pRecipeResultsCollection.GetEnumerator()
        While resultsEnum.MoveNext()
            If resultsEnum.Current.GetType Is GetType(RecipeResults) Then
                Dim recipeResults As RecipeResults = DirectCast(resultsEnum.Current, RecipeResults)
                With recipeResults
                    ' A result fails when it is not optimized or its ComboLen is zero, and the
                    ' first failure returns False. Or evaluates both sides here, unlike OrElse.
                    If Not .Optimized Or
                       .ComboLen = 0 Then
                        Return False
                    End If
                End With
            End If
        End While
        Return True
    End Function

    Protected Function GetInvProductAndWOProduct() As ProductInventoryAndRecipeResults
        Dim selectedProduct As ProductInventoryAndRecipeResults = Nothing
        Dim thisProductID As String = pWorkOrderFacade.GetMLProductID(pMLIter)

        Dim thisKey As OptimizerOutputManager.OptimizerOutputKey
        ' Cuttable work orders reuse a cache entry. The first dirty entry whose key has this
        ' product ID receives the current work order products and is returned. If no match is
        ' dirty, the last match seen is returned unchanged, or Nothing when no key matches.
        If pWorkOrderFacade.WOIsCuttable(pWOIter) Then
            For Each thisKey In OptimizerOutputManager.GetInstance.OptiCache.Keys
                If thisKey.ProductID.Equals(thisProductID) Then
                    selectedProduct = DirectCast(OptimizerOutputManager.GetInstance.GetObject(thisKey), ProductInventoryAndRecipeResults)
                    If selectedProduct.IsDirty Then
                        selectedProduct.WOProductCollection = pWOProductCollection
                        Return selectedProduct
                    End If
                End If
            Next
        Else
            ' Noncuttable work orders skip the optimizer cache lookup. A fresh entry is built from
            ' current inventory and products and marked selected. It is cached under this product
            ' ID with Noncuttable only if that key is absent, so an existing entry stays cached
            ' while the new object is still returned.
            thisKey = OptimizerOutputManager.OptimizerOutputKey.GetInstance(thisProductID, NONCUTTABLE)
            selectedProduct = ProductInventoryAndRecipeResults.GetInstance
            selectedProduct.InvProductCollection = pInvProductCollection
            selectedProduct.WOProductCollection = pWOProductCollection
            selectedProduct.IsSelected = True
            If Not OptimizerOutputManager.GetInstance.Contains(thisKey) Then
                OptimizerOutputManager.GetInstance.Add(thisKey, selectedProduct)
            End If

        End If

        Return selectedProduct

    End Function

    Protected Function GetInvProductAndWOProduct(ByVal productID As String) As ProductInventoryAndRecipeResults
        Dim selectedProduct As ProductInventoryAndRecipeResults = Nothing
        Dim thisKey As OptimizerOutputManager.OptimizerOutputKey
        ' Returns the first selected cache entry for the product. Without one it returns the last
        ' matching entry, or Nothing when no key matches.
        For Each thisKey In OptimizerOutputManager.GetInstance.OptiCache.Keys
            If thisKey.ProductID.Equals(productID) Then
                selectedProduct = DirectCast(OptimizerOutputManager.GetInstance.GetObject(thisKey), ProductInventoryAndRecipeResults)
                If selectedProduct.IsSelected Then Return selectedProduct
            End If
        Next
        Return selectedProduct
    End Function

    Protected Function GetSelectedLocations(ByVal fullPathKey As String) As ArrayList
        ' The configured value is a comma-separated list. Blank items are dropped and repeats
        ' count once after trimming, so " B, A,B ," gives A, B.
        Dim infeedString As String = ConfigValueFacade.GetInstance().GetConfigValue(fullPathKey).Value
        Dim hashed_list As New Hashtable
        Dim locations As New ArrayList

        Dim split_list() As String = infeedString.Split(","c)
        For Each thisLoc As String In split_list
            If thisLoc.Trim.Length > 0 AndAlso _
               Not hashed_list.Contains(thisLoc.Trim) Then
                hashed_list.Add(thisLoc.Trim, thisLoc.Trim)
            End If
        Next

        locations.AddRange(hashed_list.Values)
        ' The sort is needed because Hashtable values come back in no set order.
        locations.Sort()

        Return locations
    End Function

End Class
