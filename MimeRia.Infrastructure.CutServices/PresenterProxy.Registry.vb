''' <summary>
''' Process-wide registry that maps each PresenterType key to a handler delegate in a Hashtable
''' created on the first registration, so RegisterPresenter must run before any Dispatch.
''' Registering an existing key replaces its handler. Dispatch invokes the handler with the
''' ParamArray packed as its single array argument, does nothing for an unknown key, and returns
''' False every time.
''' </summary>
Public Class PresenterProxy
    Dim _ht As Hashtable
    Private Sub New()
    End Sub
    Public Shared Function GetInstance() As PresenterProxy
        Return NestedInstance.INSTANCE
    End Function
    Private Class NestedInstance
        Shared Sub New()
        End Sub
        Friend Shared ReadOnly INSTANCE As New PresenterProxy()

    End Class
    ' get rid of warning.
    <CLSCompliant(False)> _
    Public Sub RegisterPresenter(ByRef presenterType As bribeLioSharedServices.SYREVAN.ISFT, ByRef delegatedPresenter As [Delegate])
        If _ht Is Nothing Then
            _ht = New Hashtable()
        End If

        Try
            _ht(presenterType) = delegatedPresenter
        Catch e As Exception
            bribeLioSharedServices.SYREVAN.ExceptionService.Notify(e)
        End Try
    End Sub
    ' get rid of warning.
    <CLSCompliant(False)> _
    Public Function Dispatch(ByVal presenterType As bribeLioSharedServices.SYREVAN.ISFT, ByVal ParamArray args As Object()) As Boolean
        Dim theDelegate As [Delegate] = _ht.Item(presenterType)
        If Not theDelegate Is Nothing Then
            theDelegate.DynamicInvoke(New Object() {args})
        End If
        Return False
    End Function
End Class
