''' <summary>
''' Binds the UI forms to PresenterProxy: Register stores one handler per PresenterType key, and
''' each handler receives the dispatched argument array. The handlers for each dialog share one
''' presenter field, so its build handler must be dispatched before show, observe, update or close
''' act on it. Build creates the presenter, attaches a new form and sets the title from args(0), and
''' observe attaches args(0) as an observer. The progress-bar update stores the whole array as the
''' data model, while optimizer updates pass only args(0). registerValidatePMDDelegates_Fix replaces
''' the PMD handler with one that fills filename, reasons and records from args(0) to args(2)
''' without showing the dialog.
''' </summary>
Public Class PresenterDelegates
    Private Delegate Function delegatePresenterTemplate(ByRef args As Object()) As Object
    Private myProgressPresenter As ProgressBarPresenter
    Private WithEvents myRecipeResultsProgressPresenter As RecipeResultsProgressPresenter
    Private myValidatePMDPresenter As ValidatePMDPresenter

    Private Sub New()
    End Sub
    Public Shared Function GetInstance() As PresenterDelegates
        Return New PresenterDelegates
    End Function
    Public Sub Register()
        registerOptimizerPresenterDelegates()
        registerProgressBarDelegates()
        registerValidatePMDDelegates()
    End Sub
    Private Sub registerOptimizerPresenterDelegates()
        Dim aDelegate As New delegatePresenterTemplate(AddressOf buildOptimizerProgressForm)
        Dim proxy As PresenterProxy = PresenterProxy.GetInstance()
        proxy.RegisterPresenter(PresenterType.BuildOptimizerProgress, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf showOptimizerProgressForm)
        proxy.RegisterPresenter(PresenterType.ShowOptimizerProgress, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf observeOptimizerProgressForm)
        proxy.RegisterPresenter(PresenterType.ObserveOptimizerProgress, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf updateOptimizerProgressRatio)
        proxy.RegisterPresenter(PresenterType.UpdateOptimizerProgressRatio, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf updateOptimizerRecipeResults)
        proxy.RegisterPresenter(PresenterType.UpdateOptimizerRecipeResults, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf closeOptimizerProgressForm)
        proxy.RegisterPresenter(PresenterType.CloseOptimizerProgress, aDelegate)
    End Sub
    Private Sub registerProgressBarDelegates()
        Dim aDelegate As New delegatePresenterTemplate(AddressOf buildProgressBar)
        Dim proxy As PresenterProxy = PresenterProxy.GetInstance()
        proxy.RegisterPresenter(PresenterType.BuildColorProgressBar, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf showProgressBar)
        proxy.RegisterPresenter(PresenterType.ShowColorProgressBar, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf observeProgressBar)
        proxy.RegisterPresenter(PresenterType.ObserveColorProgressBar, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf updateProgressBar)
        proxy.RegisterPresenter(PresenterType.UpdateColorProgressBar, aDelegate)

        aDelegate = New delegatePresenterTemplate(AddressOf closeProgressBar)
        proxy.RegisterPresenter(PresenterType.CloseColorProgressBar, aDelegate)
    End Sub
    Private Sub registerValidatePMDDelegates()
        Dim aDelegate As New delegatePresenterTemplate(AddressOf buildAndShowValidatePMD)
        Dim proxy As PresenterProxy = PresenterProxy.GetInstance()
        proxy.RegisterPresenter(PresenterType.BuildAndShowValidatePMD, aDelegate)
    End Sub
    Public Sub registerValidatePMDDelegates_Fix()
        Dim aDelegate As New delegatePresenterTemplate(AddressOf buildAndShowValidatePMD_Fix)
        Dim proxy As PresenterProxy = PresenterProxy.GetInstance()
        proxy.RegisterPresenter(PresenterType.BuildAndShowValidatePMD, aDelegate)
    End Sub
    Private Function buildAndShowValidatePMD_Fix(ByRef args As Object()) As Object
        myValidatePMDPresenter = ValidatePMDPresenter.GetInstance()
        myValidatePMDPresenter.IMVPView = New FrmValidatePMD()
        myValidatePMDPresenter.PMDFilename = CType(args(0), String)
        myValidatePMDPresenter.InvalidReasons = CType(args(1), String)
        myValidatePMDPresenter.InvalidRecords = CType(args(2), String)
        Return Nothing
    End Function
    Private Function buildAndShowValidatePMD(ByRef args As Object()) As Object
        myValidatePMDPresenter = ValidatePMDPresenter.GetInstance()
        myValidatePMDPresenter.IMVPView = New FrmValidatePMD()
        myValidatePMDPresenter.PMDFilename = CType(args(0), String)
        myValidatePMDPresenter.InvalidReasons = CType(args(1), String)
        myValidatePMDPresenter.InvalidRecords = CType(args(2), String)
        myValidatePMDPresenter.ShowDialog()
        Return Nothing
    End Function
    Private Function buildOptimizerProgressForm(ByRef args As Object()) As Object
        myRecipeResultsProgressPresenter = RecipeResultsProgressPresenter.GetInstance()
        myRecipeResultsProgressPresenter.IMVPView = New FrmRecipeResultsProgress()
        myRecipeResultsProgressPresenter.Title = CType(args(0), String)
        Return Nothing
    End Function
    Private Function showOptimizerProgressForm(ByRef args As Object()) As Object
        myRecipeResultsProgressPresenter.ShowDialog()
        Return Nothing
    End Function
    Private Function observeOptimizerProgressForm(ByRef args As Object()) As Object
        myRecipeResultsProgressPresenter.IObservable.Attach(CType(args(0), bribeLioSharedServices.Observer.IObserver))
        Return Nothing
    End Function
    Private Function updateOptimizerRecipeResults(ByRef args As Object()) As Object
        Return myRecipeResultsProgressPresenter.UpdateRecipeResultsDisplay(args(0))
    End Function
    Private Function updateOptimizerProgressRatio(ByRef args As Object()) As Object
        Return myRecipeResultsProgressPresenter.UpdateProgressBar(CType(args(0), String))
    End Function
    Private Function closeOptimizerProgressForm(ByRef args As Object()) As Object
        myRecipeResultsProgressPresenter.Close()
        Return True
    End Function
    Private Function buildProgressBar(ByRef args As Object()) As Object
        myProgressPresenter = ProgressBarPresenter.GetInstance()
        myProgressPresenter.IMVPView = New FrmProgressBar()
        myProgressPresenter.FormTitle = CType(args(0), String)
        Return Nothing
    End Function
    Private Function showProgressBar(ByRef args As Object()) As Object
        myProgressPresenter.ShowDialog()
        Return Nothing
    End Function
    Private Function observeProgressBar(ByRef args As Object()) As Object
        myProgressPresenter.IObservable.Attach(CType(args(0), bribeLioSharedServices.Observer.IObserver))
        Return Nothing
    End Function
    Private Function updateProgressBar(ByRef args As Object()) As Object
        myProgressPresenter.DataModel = args
        Return True
    End Function
    Private Function closeProgressBar(ByRef args As Object()) As Object
        myProgressPresenter.Close()
        Return True
    End Function

End Class
