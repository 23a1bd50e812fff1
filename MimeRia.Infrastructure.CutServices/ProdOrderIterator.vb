' Drives one production-order builder per work order across the whole work-order document and
' merges their output into a single summary collection. For each work order it creates a builder
' of the chosen type, builds it for the product of the first material-list detail, and appends
' that builder's file names, rejects and adapted recipe results to instance-level lists. If any
' reject was collected, the summary is emptied at the end. With the Real builder type, Construct
' only shows a progress form that observes this object; processing starts when the form calls
' Update, which runs it on a new thread and closes the form afterward. Other builder types are
' processed synchronously inside Construct.
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
Imports MimeRia.Infrastructure.bribeLioSharedServices.Observer

''' <summary>
'''	This class processes multiple products into WO within multiple ML's
''' </summary>
''' <remarks>
''' This class is the iterator for the ProdOrderingBuilder classes, the idea being that 
''' the complexity of looping over all work orders and all materialLists will be embedded 
''' within a single iterator ( which may have dependencies to another )
''' </remarks>
Public Class ProdOrderIterator
    Implements IObserver

#Region " Member Variables "
    Private _workOrderFacade As WorkOrderFacade = WorkOrderFacade.GetInstance
    Private _fileNames As New ArrayList
    Private _optimizerRejects As New ArrayList
    Private _ratingsDictionary As RatingsDictionary
    Private _summaryRecipeResults As ProdOrderXformCollection = ProdOrderXformCollection.GetInstance()
    Private _myProductionRun As String
    ''' <summary>
    ''' Defaults to the Real builder, so Construct takes the progress-form path unless BuilderType
    ''' is changed before it is called.
    ''' </summary>
    Private _builderType As SYREVANPrototype = Infrastructure.CutServices.ProdOrderBuilderTypes.ProdOrderBuilderReal
    Private _statusTitle As String
    Private _workStation As String
    Private _myProgressPresenter As ProgressBarPresenter
    Private _PresenterProxy As PresenterProxy = PresenterProxy.GetInstance
#End Region

#Region " Constructors "
    Private Sub New()
    End Sub
#End Region

#Region " Session Factory "
    Public Shared Function GetInstance() As ProdOrderIterator
        Return New ProdOrderIterator
    End Function
#End Region

#Region " Properties "
    ''' <summary>
    ''' Compared by reference with Is against the shared prototypes in ProdOrderBuilderTypes, so
    ''' only those exact instances select the Real path.
    ''' </summary>
    <CLSCompliant(False)> Public Property BuilderType() As SYREVANPrototype
        Get
            Return _builderType
        End Get
        Set(ByVal Value As SYREVANPrototype)
            _builderType = Value
        End Set
    End Property
    Public Property RatingsDictionary() As Infrastructure.CutServices.RatingsDictionary
        Get
            Return _ratingsDictionary
        End Get
        Set(ByVal Value As Infrastructure.CutServices.RatingsDictionary)
            _ratingsDictionary = Value
        End Set
    End Property
    Public Property ProductionRun() As String
        Get
            Return CStr(_myProductionRun)
        End Get
        Set(ByVal Value As String)
            _myProductionRun = CType(Value, String)
        End Set
    End Property
    Public Property ProgressTitle() As String
        Get
            Return CStr(_statusTitle)
        End Get
        Set(ByVal Value As String)
            _statusTitle = CType(Value, String)
        End Set
    End Property
    Public ReadOnly Property FileNames() As ArrayList
        Get
            Return _fileNames
        End Get
    End Property
    Public ReadOnly Property OptimizerRejects() As ArrayList
        Get
            Return _optimizerRejects
        End Get
    End Property
    Public Property WOFacade() As WorkOrderFacade
        Get
            Return _workOrderFacade
        End Get
        Set(ByVal Value As WorkOrderFacade)
            _workOrderFacade = Value
        End Set
    End Property

#End Region

#Region " Private Functions "
    ''' <summary>
    ''' Appends every non-Nothing entry to the instance list; that list is never cleared here, so a
    ''' reused iterator keeps earlier runs' names.
    ''' </summary>
    Private Function MergeFileNames(ByVal fileNames As ArrayList) As Boolean
        Dim item As Object
        Dim iter As IEnumerator
        iter = fileNames.GetEnumerator()
        While iter.MoveNext
            item = iter.Current
            If Not item Is Nothing Then
                _fileNames.Add(item)
            End If
        End While
    End Function
    ''' <summary>
    ''' Same accumulation as the file names; any entry kept here later causes the whole summary to
    ''' be cleared.
    ''' </summary>
    Private Function MergeOptimizerRejects(ByVal optimizerRejects As ArrayList) As Boolean
        Dim item As Object
        Dim iter As IEnumerator
        iter = optimizerRejects.GetEnumerator()
        While iter.MoveNext
            item = iter.Current
            If Not item Is Nothing Then
                _optimizerRejects.Add(item)
            End If
        End While
    End Function
    ''' <summary>
    ''' Inventory changes are adapted first, so the prepull and elrotix decorators work on the
    ''' adapted list before it is added to the summary.
    ''' </summary>
    Private Sub MergeResultsCollections(ByVal resultCollection As Microsoft.VisualBasic.Collection, ByVal Product As String, ByVal workOrder As String, ByVal InvCollection As Microsoft.VisualBasic.Collection, _
                                ByVal prepullCollection As PrepulledPieceCollection, ByVal workStation As String)
        ' The inventory-change adapter produces a new list. The prepull decorator then works on
        ' that adapted list. The Elrotix decorator receives both the original and the adapted
        ' results. Only then is the adapted list added to the summary under the work order,
        ' production run and product.
        Dim invResults As ArrayList = _
            RecipeResultsInvChangeAdapter.GetInstance.Adapt( _
            resultCollection, _
            InvCollection, _
            workStation, Product)

        'ccr 14399 - save prepull sequence to work order pieces
        PrepullingPiecesDecorator.GetInstance.Decorate(invResults, prepullCollection)
        ElrotixOutputDecorator.GetInstance.decorate(resultCollection, invResults, workOrder, Product)
        _summaryRecipeResults.AddRecipeResult(invResults, workOrder, _myProductionRun, Product)
    End Sub
    ''' <summary>
    ''' Called once per work order, so the summary ends with the source and destination inventories
    ''' of the last work order processed.
    ''' </summary>
    Private Sub SetInventories(ByVal thisDictionary As RatingsDictionary)
        'ccr 14432 - print position, location and ids for source and target carts on production order
        _summaryRecipeResults.SourceInventory = CType(thisDictionary(RatingParameter.SourceInventory.ToString), String)
        _summaryRecipeResults.DestInventory = CType(thisDictionary(RatingParameter.DestInventory.ToString), String)
    End Sub
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Work runs on a separate thread, so the caller returns at once; the summary is filled on that
    ''' thread while the progress form stays up.
    ''' </summary>
    Public Function Update(ByVal state As String) As Boolean Implements MimeRia.Infrastructure.bribeLioSharedServices.Observer.IObserver.Update
        'hand off the update to a new thread
        Dim startProcess As New System.Threading.Thread( _
                        New System.Threading.ThreadStart(AddressOf processProductsReal))
        startProcess.Start()

    End Function
    ''' <summary>
    ''' This overload does nothing.
    ''' </summary>
    Public Function Update(ByVal state As String, ByRef dataObject As Object) As Boolean Implements MimeRia.Infrastructure.bribeLioSharedServices.Observer.IObserver.Update

    End Function
    Public Function Construct(ByVal workStation As String) As ProdOrderXformCollection
        _workStation = workStation
        ' On the Real path, Construct returns the same summary instance that the worker thread
        ' started by Update fills.
        If BuilderType Is ProdOrderBuilderTypes.ProdOrderBuilderReal Then
            createForm()
        Else
            processProductsCore()
        End If
        Return _summaryRecipeResults
    End Function

#End Region

#Region " Private Methods "
    'Creates the typical PRIMARY processing thread
    Private Sub processProductsReal()
        processProductsCore()
        closeForm()
    End Sub
    Private Sub processProductsCore()
        Dim i As Integer
        Dim iter As Xml.XPath.XPathNodeIterator
        ' The Do...Loop While runs the body before the first MoveNext, so it processes the
        ' iterator's current work order first and always runs at least once.
        iter = _workOrderFacade.GetWOIterator()
        Dim workOrderCount As Integer = _workOrderFacade.GetXmlNodeListWorkOrder.Count
        Dim prodOrder As IProdOrderBuilder
        i = 1
        Do
            If BuilderType Is ProdOrderBuilderTypes.ProdOrderBuilderReal Then
                ' The fraction is a Double even though both operands are integers, because VB's /
                ' operator divides as floating point: work order 2 of 4 reports 0.5.
                _PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, (i / workOrderCount), "Processing Product " & _workOrderFacade.GetMLProductDescription(_workOrderFacade.GetMaterialListDetailIterator(iter)) & " (" & i & " of " & workOrderCount & ")")
            End If

            ' A fresh builder per work order keeps each build's collections separate.
            prodOrder = ProdOrderBuilderFactory.GetInstance.GetProdOrderBuilder(_builderType.Name)
            prodOrder.Build(_workStation, _workOrderFacade.GetMLProductID(_workOrderFacade.GetMaterialListDetailIterator(iter)))

            MergeFileNames(prodOrder.FileNames)
            MergeOptimizerRejects(prodOrder.OptimizerRejects)
            MergeResultsCollections(prodOrder.RecipeResultsCollection, _
                        _workOrderFacade.GetMLProductID(_workOrderFacade.GetMaterialListDetailIterator(iter)), _
                        _workOrderFacade.GetWOName(iter), _
                        prodOrder.InvProductCollection, _
                        prodOrder.PrepullCollection, _
                        _workStation)
            SetInventories(prodOrder.RatingsDictionary)

            i += 1
        Loop While iter.MoveNext
        'validates that the recipe results were processed
        If _optimizerRejects.Count > 0 Then
            _summaryRecipeResults.Collection.Clear()
        End If
    End Sub
    'creates form on primary thread
	Private Sub createForm()
		' Registers this object as an observer of the progress form, which is how Update, and
		' therefore processing, is triggered.
		_PresenterProxy.Dispatch(PresenterType.BuildColorProgressBar, "Committing Selected Scenarios")
		_PresenterProxy.Dispatch(PresenterType.ObserveColorProgressBar, Me)
		_PresenterProxy.Dispatch(PresenterType.UpdateColorProgressBar, 1, "")
		_PresenterProxy.Dispatch(PresenterType.ShowColorProgressBar, Nothing)
	End Sub
    'close owning thread's owned form
	Private Sub closeForm()
		' Runs on the worker thread after processing finishes.
		_PresenterProxy.Dispatch(PresenterType.CloseColorProgressBar, Me)
	End Sub

#End Region

End Class
