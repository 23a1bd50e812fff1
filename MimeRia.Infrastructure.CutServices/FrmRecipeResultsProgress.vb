''' <summary>
''' Progress window that doubles as an observable subject: attached observers receive FormLoaded
''' each time the form is shown and TerminateSignal when Stop is clicked. UpdateProgressBar can be
''' called from a worker thread and passes the update to the UI thread through BeginInvoke, reading
''' the message as a fraction of completion.
''' </summary>
Public Class FrmRecipeResultsProgress
	Inherits FrmRecipeResultsBase
	Implements bribeLioSharedServices.Observer.IObservable

	Public Const FORM_LOADED As String = "FormLoaded"
	Public Const TERMINATE_SIGNAL As String = "TerminateSignal"
	Protected pObservers As ArrayList = New ArrayList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
	Public Overrides Function DefaultPresenter() As IMVPPresenter
		Return initDefaultPresenter(RecipeResultsProgressPresenter.GetInstance())
	End Function
    
	ReadOnly Property Observers() As System.Collections.ArrayList
		Get
			Return pObservers
		End Get
	End Property
	Public Function UpdateProgressBar(ByVal msg As String) As Boolean

		If Me.ProgressBar.InvokeRequired Then
			' BeginInvoke queues the update and returns at once, so the caller never waits on the
			' UI thread.
			Me.ProgressBar.BeginInvoke(New _delegateUpdateProgressBarValue(AddressOf Me.UpdateProgress), New Object() {msg})
		Else
			UpdateProgress(msg)
		End If

	End Function
	<CLSCompliant(False)> _
	Public Function Attach(ByRef observer As bribeLioSharedServices.Observer.IObserver) As Boolean Implements bribeLioSharedServices.Observer.IObservable.Attach
		' Duplicates are kept, so an observer attached twice hears each message twice, and Detach
		' removes only one occurrence.
		pObservers.Add(observer)

	End Function
	<CLSCompliant(False)> _
	Public Function Detach(ByRef observer As bribeLioSharedServices.Observer.IObserver) As Boolean Implements bribeLioSharedServices.Observer.IObservable.Detach
		pObservers.Remove(observer)
	End Function
	Public Function getState() As String Implements bribeLioSharedServices.Observer.IObservable.getState

	End Function
	Public Sub Notify() Implements bribeLioSharedServices.Observer.IObservable.Notify
		For Each observer As bribeLioSharedServices.Observer.IObserver In pObservers
			observer.Update(FORM_LOADED)
		Next
	End Sub
	Public Function setState(ByVal state As String) As Boolean Implements bribeLioSharedServices.Observer.IObservable.setState

	End Function
	Protected Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click
		For Each observer As bribeLioSharedServices.Observer.IObserver In pObservers
			observer.Update(TERMINATE_SIGNAL)
		Next
	End Sub

	Protected Sub FrmRecipeResultsProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		' VisibleChanged also fires on hiding, and only showing sends FormLoaded.
		If Me.Visible Then
			Notify()
		End If
	End Sub

	Protected Sub UpdateProgress(ByVal msg As String)
		Try
			' The text "0.25" sets 25; text that will not parse, or a value outside the bar's
			' range, falls back to 0.
			Me.ProgressBar.Value = CInt(100 * Double.Parse(msg))
		Catch
			Me.ProgressBar.Value = 0
		End Try
	End Sub
	'For InvokeRequired -- Allow this method to run off of UI thread
	Private Delegate Sub _delegateUpdateProgressBarValue(ByVal msg As String)

End Class
