' Runs a derived class's cut optimization on a background thread while the caller of
' GetRecipeResultsCollection waits for it to finish. GetRecipeResultsCollection runs the base
' work, opens logging, launches the progress form and closes logging, then spins until
' pOptimizeComplete is set. An Update call with "FormLoaded" starts the thread that runs optimize.
' optimize calls the abstract GetRecipeResultsCollectionWithLogging, closes the progress form and
' sets the flag in Finally. "TerminateSignal" only raises a protected flag for derived code to
' read. The validation functions check the finished pRecipeResultsCollection and report failures
' through SYREVAN.ExceptionService.
Imports MimeRia.Infrastructure.bribeLioSharedServices

Imports System.Threading
Imports System.Text

Public MustInherit Class CuttableRecipeBase
        Inherits RecipeBase
        Implements bribeLioSharedServices.Observer.IObserver

#Region " Public >> Data Elements "
        ''' <summary>
        ''' The Variance Which Allows Pieces Cut As 1 PL-k To Be Subsequently Cut Together In 1 Optimized Recipe
        ''' </summary>
        Public MathVariance As Double = 1.0
#End Region

#Region " Protected >> Data Elements "
        ''' <summary>
        ''' Set to True by Update("TerminateSignal") and never reset in this class; it is Protected
        ''' so the derived optimization can read it.
        ''' </summary>
        Protected pExtProgressTerminatingOptimization As Boolean = False
#End Region

#Region " Private >> Data Elements "
        ''' <summary>
        ''' Written on the optimizer thread by optimize and read by the wait loop in
        ''' GetRecipeResultsCollection; it is reset to False each time "FormLoaded" arrives.
        ''' </summary>
        Private pOptimizeComplete As Boolean

        Protected WithEvents pRecipeResultsProgressPresenter As ProgressBarPresenter
        ''' <summary>
        ''' Every progress-form command in this class goes through this proxy's Dispatch, keyed by a
        ''' PresenterType value.
        ''' </summary>
        Private pPresenterProxy As PresenterProxy = PresenterProxy.GetInstance
#End Region


#Region " Public >> Methods "
        Public Overrides Function Results() As String
            Return OptimizedResults
        End Function

        ''' <summary>
        ''' Returns True only for the two recognized states; any other string falls through and
        ''' returns the default False. Each "FormLoaded" call starts a new optimizer thread.
        ''' </summary>
        Public Overridable Overloads Function Update(ByVal state As String) As Boolean _
         Implements bribeLioSharedServices.Observer.IObserver.Update

            If state.Equals("FormLoaded") Then
                pOptimizeComplete = False
                ' Running optimize on its own thread lets this call return at once while the
                ' optimization proceeds.
                Dim optimizer As New Thread(AddressOf optimize)
                optimizer.Start()
                Return True
            End If

            If state.Equals("TerminateSignal") Then
                pExtProgressTerminatingOptimization = True
                Return True
            End If

        End Function

        ''' <summary>
        ''' The body is empty, so this overload returns False for every input and ignores
        ''' dataObject.
        ''' </summary>
        Public Overloads Function Update(ByVal state As String, ByRef dataObject As Object) As Boolean Implements bribeLioSharedServices.Observer.IObserver.Update

        End Function

        ''' <summary>
        ''' Needs an Update("FormLoaded") call to start optimize; otherwise pOptimizeComplete stays
        ''' False and the wait loop below never ends.
        ''' </summary>
        Public Overrides Function GetRecipeResultsCollection(ByVal invCollection As Collection, ByVal woCollection As Collection, ByVal prepullCollection As PrepulledPieceCollection) As Collection
            MyBase.GetRecipeResultsCollection(invCollection, woCollection, prepullCollection)

            openLogging()
            launchProgressForm()
            closeLogging()

            Do Until pOptimizeComplete
                ' Sleep(0) gives up the rest of the time slice on each pass. The loop exits only
                ' after optimize's Finally has run, which also happens when the optimization
                ' throws.
                Thread.Sleep(0)
            Loop

            ' Returns whatever GetRecipeResultsCollectionWithLogging left in
            ' pRecipeResultsCollection on the optimizer thread.
            Return pRecipeResultsCollection
        End Function
#End Region

#Region " Protected >> Methods "
        ''' <summary>
        ''' Runs on the optimizer thread; the results it leaves in pRecipeResultsCollection are what
        ''' GetRecipeResultsCollection returns.
        ''' </summary>
        Protected MustOverride Sub GetRecipeResultsCollectionWithLogging()

        Protected Sub optimize()
            Try
                GetRecipeResultsCollectionWithLogging()
                ' Reached only when the optimization returns normally; after an exception, the
                ' exception is reported and the close command is not dispatched.
                pPresenterProxy.Dispatch(PresenterType.CloseOptimizerProgress, Me)
            Catch ex As Exception
                SYREVAN.ExceptionService.Notify(ex, "A problem has occurred in the optimizer.")
            Finally
                ' Done in Finally so the waiting caller is released on both success and failure.
                pOptimizeComplete = True
            End Try
        End Sub

        Protected Overridable Sub launchProgressForm()
            ' The order is to build the form, register this instance as its observer, and then
            ' show it.
            pPresenterProxy.Dispatch(PresenterType.BuildOptimizerProgress, "Stellar Optimization Progress")
            pPresenterProxy.Dispatch(PresenterType.ObserveOptimizerProgress, Me)
            pPresenterProxy.Dispatch(PresenterType.ShowOptimizerProgress, Nothing)
        End Sub

        Protected Overridable Sub updateProgressRatio(ByVal msg As String)
            pPresenterProxy.Dispatch(PresenterType.UpdateOptimizerProgressRatio, msg)
        End Sub

        Protected Overridable Sub updateRecipeResultsDisplay(ByRef ObjectToRender As Object)
            pPresenterProxy.Dispatch(PresenterType.UpdateOptimizerRecipeResults, ObjectToRender)
        End Sub

#End Region

#Region " Protected >> Methods not supported currently "
        ''' <summary>
        ''' For each optimized result, walks its pieces from GetStartProdIx to ProdCnt - 1 and maps
        ''' each one through GetProdIx into pWOProductCollection. When pUseSortOrderTest is on, each
        ''' piece that has both a Cart and a SortOrder is tested against all later pieces. A
        ''' per-piece exception is reported and that piece is skipped. rrIx is 1-based to match
        ''' Collection indexing.
        ''' </summary>
        Protected Function validateResultsSortOrder() As Boolean

            If Not pRecipeResultsCollection Is Nothing AndAlso pRecipeResultsCollection.Count > 0 Then
                Dim rrIx As Integer = 1
                For Each rr As RecipeResults In pRecipeResultsCollection
                    If rr.Optimized Then
                        For cutIx As Integer = rr.GetStartProdIx To rr.ProdCnt - 1
                            Try
                                Dim cutIxs As Integer() = rr.GetProdIx
                                Dim thisMeta As ProductMetadata = pWOProductCollection(cutIxs(cutIx))
                                If thisMeta.Cart.Length > 0 AndAlso thisMeta.SortOrder.Length > 0 AndAlso pUseSortOrderTest Then
                                    If testSubsequentPiecesForSortOrder(rrIx, cutIx, thisMeta).Equals(False) Then
                                        Return False
                                    End If
                                End If
                            Catch ex As Exception
                                SYREVAN.ExceptionService.Notify(ex)
                            End Try
                        Next
                    End If
                    rrIx += 1
                Next
            End If

            Return True
        End Function

        ''' <summary>
        ''' Scans forward from the piece after cutIx in the same result, then through each later
        ''' result starting at its GetStartProdIx, whether or not that result is optimized. It fails
        ''' on the first later piece with the same Cart and a numerically smaller SortOrder; for
        ''' example, cart "A" with sort "3" followed by cart "A" with sort "2" returns False. CInt
        ''' throws if a SortOrder is not numeric.
        ''' </summary>
        Protected Function testSubsequentPiecesForSortOrder(ByVal rrIx As Integer, ByVal cutIx As Integer, ByRef thisWOproduct As ProductMetadata) As Boolean
            Dim testRRix As Integer = rrIx
            Dim testCutIx As Integer = cutIx + 1

            ' Uses <= because Collection indexes run from 1 to Count.
            Do While testRRix <= pRecipeResultsCollection.Count
                Dim prodIxsToTest As Integer() = CType(pRecipeResultsCollection(testRRix), RecipeResults).GetProdIx
                Do While testCutIx < CType(pRecipeResultsCollection(testRRix), RecipeResults).ProdCnt   ' 0 based 
                    Dim metaToTest As ProductMetadata = CType(pWOProductCollection(prodIxsToTest(testCutIx)), ProductMetadata)
                    If thisWOproduct.Cart.Length > 0 AndAlso metaToTest.Cart.Length > 0 AndAlso thisWOproduct.SortOrder.Length > 0 AndAlso metaToTest.SortOrder.Length > 0 AndAlso thisWOproduct.Cart.Equals(metaToTest.Cart) AndAlso CInt(thisWOproduct.SortOrder) > CInt(metaToTest.SortOrder) Then
                        Dim msgbldr As New StringBuilder
                        msgbldr.Append("The optimizer failed its internal sort order test, specifically:")
                        msgbldr.Append(ControlChars.CrLf)
                        msgbldr.Append("from RecipeResults (1 based) # ")
                        msgbldr.Append(rrIx)
                        msgbldr.Append(", material list piece cut # ")
                        msgbldr.Append(cutIx)
                        msgbldr.Append(": ")
                        msgbldr.Append(thisWOproduct.Display)
                        msgbldr.Append(ControlChars.CrLf)
                        msgbldr.Append("is out of order compared to the subsequent")
                        msgbldr.Append(ControlChars.CrLf)
                        msgbldr.Append("RecipeResults (1 based) # ")
                        msgbldr.Append(testRRix)
                        msgbldr.Append(", material list piece cut # ")
                        msgbldr.Append(testCutIx)
                        msgbldr.Append(": ")
                        msgbldr.Append(metaToTest.Display)
                        msgbldr.Append(ControlChars.CrLf)
                        If Log Then LogMsg(msgbldr.ToString)
                        SYREVAN.ExceptionService.Notify(msgbldr.ToString)
                        Return False
                    End If
                    testCutIx += 1
                Loop
                testRRix += 1
                ' This check keeps the code from indexing past the last result once the scan has
                ' moved beyond it.
                If testRRix <= pRecipeResultsCollection.Count Then
                    testCutIx = CType(pRecipeResultsCollection(testRRix), RecipeResults).GetStartProdIx
                End If
            Loop

            Return True
        End Function

        ''' <summary>
        ''' Validates that the sum of the lengths of the individual pieces of a cut pattern which created a recipe are less than or equal to the length of the piece of stock material from which they were cut.
        ''' </summary>
        Protected Function validateResultsLengths() As Boolean
            ' Sums the DecimalLength of each optimized result's pieces from GetStartProdIx onward
            ' and compares the total with the usable stock length. It stops at the first result
            ' that exceeds the limit.
            If Not pRecipeResultsCollection Is Nothing AndAlso pRecipeResultsCollection.Count > 0 Then
                Dim rrIx As Integer = 1
                For Each rr As RecipeResults In pRecipeResultsCollection
                    If rr.Optimized Then
                        Dim pLen As Double = 0.0D
                        For cutIx As Integer = rr.GetStartProdIx To rr.ProdCnt - 1
                            Try
                                Dim cutIxs As Integer() = rr.GetProdIx
                                Dim thisMeta As ProductMetadata = pWOProductCollection(cutIxs(cutIx))
                                pLen += thisMeta.Product.DecimalLength
                            Catch ex As Exception
                                SYREVAN.ExceptionService.Notify(ex)
                            End Try
                        Next
                        ' The usable length is ProdLen minus InitialOffcut minus TotalKerf, plus a
                        ' tolerance of 2 * MathVariance.
                        If pLen > rr.ProdLen - rr.InitialOffcut - rr.TotalKerf + (2 * MathVariance) Then
                            Dim msgbldr As New StringBuilder
                            msgbldr.Append("The optimizer failed its internal cut pattern length test, specifically:")
                            msgbldr.Append(ControlChars.CrLf)
                            msgbldr.Append("cut pattern length of ")
                            msgbldr.Append(pLen)
                            msgbldr.Append("(")
                            ' The breakdown lists GetLengths from index 0 for all ProdCnt pieces,
                            ' so it can include pieces before GetStartProdIx that were not summed
                            ' into pLen.
                            For j As Integer = 0 To rr.ProdCnt - 1
                                Dim tmpLenArray As Double() = rr.GetLengths
                                msgbldr.Append(tmpLenArray(j))
                                If j < rr.ProdCnt - 1 Then
                                    msgbldr.Append("+")
                                End If
                            Next
                            msgbldr.Append(") > product length of ")
                            msgbldr.Append(rr.ProdLen)
                            msgbldr.Append(" - initial offcut of ")
                            msgbldr.Append(rr.InitialOffcut)
                            msgbldr.Append(" - total kerf of ")
                            msgbldr.Append(rr.TotalKerf)
                            msgbldr.Append(".")
                            msgbldr.Append(ControlChars.CrLf)
                            If Log Then LogMsg(msgbldr.ToString)
                            SYREVAN.ExceptionService.Notify(msgbldr.ToString)
                            Return False
                        End If
                    End If
                    rrIx += 1
                Next
            End If
            Return True
        End Function

        ''' <summary>
        ''' Validates that recipeResults not optimized are moved to the end of the collection, AFTER optimized recipeResults
        ''' </summary>
        Protected Function validateNotOptAtBottomOfCollection() As Boolean
            ' Once a not-optimized result is seen, any later optimized result fails the check; for
            ' example, [optimized, not, optimized] fails at the third entry, while [optimized,
            ' not, not] passes.
            If Not pRecipeResultsCollection Is Nothing AndAlso pRecipeResultsCollection.Count > 0 Then
                Dim notOptFound As Boolean = False
                For Each rr As RecipeResults In pRecipeResultsCollection
                    If Not notOptFound AndAlso Not rr.Optimized Then
                        notOptFound = True
                    End If
                    If notOptFound AndAlso rr.Optimized Then
                        Dim msgbldr As New StringBuilder
                        msgbldr.Append("The optimizer failed its internal all 'not optimized' pieces to the end of the collection test")
                        msgbldr.Append(ControlChars.CrLf)
                        If Log Then LogMsg(msgbldr.ToString)
                        SYREVAN.ExceptionService.Notify(msgbldr.ToString)
                        Return False
                    End If
                Next
            End If
            Return True
        End Function

        ''' <summary>
        ''' The check is skipped entirely when NUnitTest is True; otherwise it is delegated to
        ''' RecipeResultsCollectionUniqueProdIxTest, and a failure is reported with a fixed message.
        ''' </summary>
        Protected Function uniqueProdIxs() As Boolean
            If Not NUnitTest.Equals(True) Then
                Dim tstr As RecipeResultsCollectionUniqueProdIxTest = RecipeResultsCollectionUniqueProdIxTest.GetInstance()
                If Not tstr.Test(pRecipeResultsCollection) Then
                    SYREVAN.ExceptionService.Notify("Cut pieces product indeces are not unique.")
                    Return False
                End If
            End If
            Return True
        End Function

        ''' <summary>
        ''' Runs the four checks in a fixed order. Each check reports its own failure through the
        ''' exception service, and their Boolean results are not combined here.
        ''' </summary>
        Protected Overridable Sub runTests()
            validateResultsSortOrder()
            validateResultsLengths()
            validateNotOptAtBottomOfCollection()
            uniqueProdIxs()
        End Sub
#End Region

End Class
