''' <summary>
''' Progress dialog of the long facade jobs. Observers get FORM_LOADED when it is first shown,
''' which is when they start their work.
''' </summary>
Public Class FrmProgressBar
    Inherits MVPViewBase
    Implements bribeLioSharedServices.Observer.IObservable

    ''' <summary>
    ''' State string that OnShown stores and passes to every observer's Update when the form first
    ''' appears.
    ''' </summary>
    Public Const FORM_LOADED As String = "FormLoaded"
    Friend ProgressBar As New ProgressBar
    Friend lblMessage As New Label
    ''' <summary>
    ''' Observers in attach order. Attach does not check for duplicates, so an observer attached
    ''' twice gets Update twice on each Notify.
    ''' </summary>
    Private _observers As New ArrayList
    Private _state As String

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ControlBox = False
        Me.ClientSize = New Size(400, 70)
        lblMessage.SetBounds(10, 8, 380, 20)
        ProgressBar.SetBounds(10, 34, 380, 24)
        Me.Controls.Add(lblMessage)
        Me.Controls.Add(ProgressBar)
    End Sub

    ''' <summary>
    ''' Shows ratio (0 to 1) and the message; safe to call from a worker thread.
    ''' </summary>
    Public Sub UpdateProgress(ByVal ratio As Double, ByVal message As String)
        If Me.InvokeRequired Then
            ' BeginInvoke posts this same call to the form's thread and returns at once. On the
            ' form's thread InvokeRequired is false, so the posted call falls through to set the
            ' controls.
            Me.BeginInvoke(New Action(Of Double, String)(AddressOf UpdateProgress), ratio, message)
            Return
        End If
        ' The ratio is clamped to 0..1 before scaling, so it never goes past the bar's range. With
        ' the default Maximum of 100, a ratio of 0.456 gives CInt(45.6) = 46, and a ratio of 1.7
        ' gives 100.
        ProgressBar.Value = CInt(Math.Max(0, Math.Min(1, ratio)) * ProgressBar.Maximum)
        lblMessage.Text = message
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' The state is set before Notify, so every observer's Update receives FORM_LOADED.
        setState(FORM_LOADED)
        Notify()
    End Sub

    Public Function Attach(ByRef observer As bribeLioSharedServices.Observer.IObserver) As Boolean Implements bribeLioSharedServices.Observer.IObservable.Attach
        _observers.Add(observer)
        Return True
    End Function

    Public Function Detach(ByRef observer As bribeLioSharedServices.Observer.IObserver) As Boolean Implements bribeLioSharedServices.Observer.IObservable.Detach
        ' ArrayList.Remove drops only the first match and does nothing for an observer that is not
        ' in the list. True is returned either way.
        _observers.Remove(observer)
        Return True
    End Function

    Public Sub Notify() Implements bribeLioSharedServices.Observer.IObservable.Notify
        ' ToArray takes a snapshot, so an observer that detaches itself or attaches another during
        ' Update does not disturb this loop.
        For Each observer As bribeLioSharedServices.Observer.IObserver In _observers.ToArray()
            observer.Update(_state)
        Next
    End Sub

    Public Function getState() As String Implements bribeLioSharedServices.Observer.IObservable.getState
        Return _state
    End Function

    Public Function setState(ByVal state As String) As Boolean Implements bribeLioSharedServices.Observer.IObservable.setState
        _state = state
        Return True
    End Function
End Class

''' <summary>
''' Presenter of FrmProgressBar. Its data model is the dispatched arguments: the ratio done and the
''' message.
''' </summary>
Public Class ProgressBarPresenter
    Inherits MVPPresenterBase

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each call builds a new presenter. A view is attached through the IMVPView property.
    ''' </summary>
    Public Shared Function GetInstance() As ProgressBarPresenter
        Return New ProgressBarPresenter
    End Function

    Public Property FormTitle() As String
        Get
            ' Form() casts the attached view, so this property needs IMVPView to be set first.
            Return Form().Text
        End Get
        Set(ByVal value As String)
            Form().Text = value
        End Set
    End Property

    <CLSCompliant(False)> Public ReadOnly Property IObservable() As bribeLioSharedServices.Observer.IObservable
        Get
            Return Form()
        End Get
    End Property

    Private Function Form() As FrmProgressBar
        Return CType(pIMVPView, FrmProgressBar)
    End Function

    Protected Overrides Sub loadViewFromModel()
        ' The data model must be an Object array holding the ratio at index 0 and the message at
        ' index 1, for example {0.5, "Cutting"}. The base class calls this each time DataModel is
        ' set. UpdateProgress marshals to the form's thread, so a worker can set DataModel.
        Dim args() As Object = CType(pDataModel, Object())
        Form().UpdateProgress(CDbl(args(0)), CStr(args(1)))
    End Sub

    Protected Overrides Sub saveToModel()
    End Sub

    Protected Overrides Sub viewUpdated()
    End Sub
End Class
