Imports MimeRia.Infrastructure.bribeLioSharedServices.Observer
Imports System.Collections
''' <summary>
''' This class is the Subject in the Printer class.  This class Attachs and Detachs the
''' Oberserver so that it can Notify it to Update itself with the new state.
''' </summary>
Public Class ConfigObservationProxy
    Implements IObservable

    Private Sub New()
    End Sub

    Private Class NestedInstance
        ''' <summary>
        ''' Created once by the runtime's type initializer; all callers share this instance and its
        ''' observer list.
        ''' </summary>
        Friend Shared ReadOnly INSTANCE As New ConfigObservationProxy
    End Class

    Public Shared Function GetInstance() As ConfigObservationProxy
        Return NestedInstance.INSTANCE
    End Function

    <CLSCompliant(False)> _
    Public Function Attach(ByRef observer As IObserver) As Boolean Implements IObservable.Attach
        ' Duplicates are allowed: an observer attached twice gets Update twice. Returns True once
        ' the observer is added.
        _observers.Add(observer)
        Return True
    End Function
    <CLSCompliant(False)> _
    Public Function Detach(ByRef observer As IObserver) As Boolean Implements IObservable.Detach
        ' Remove takes out only the first occurrence and ignores an observer that is absent; the
        ' result is always False.
        _observers.Remove(observer)
    End Function
    ''' <summary>
    ''' This method returns the State of the Subject.  The State is simply a string.
    ''' </summary>
    ''' <returns>String</returns>
    Public Function getState() As String Implements IObservable.getState
        Return _myKey
    End Function
    Public Function setState(ByVal state As String) As Boolean Implements IObservable.setState
        _myKey = state
        Return True
    End Function
    ''' <summary>
    ''' This method loops through the current Observer Collection and notify each one to update
    ''' </summary>
    Public Sub Notify() Implements IObservable.Notify
        Dim observer As IObserver
        ' Attaching or detaching from inside Update changes the list during enumeration, which
        ' makes ArrayList throw InvalidOperationException.
        For Each observer In _observers
            observer.Update(Me._myKey)
        Next
    End Sub
    Public Sub Notify(ByVal key As String)
        ' The state is stored before notifying, so getState inside Update already returns the new
        ' key.
        setState(key)
        Dim observer As IObserver
        For Each observer In _observers
            observer.Update(Me._myKey)
        Next
    End Sub

    Private _observers As New ArrayList
    Private _myKey As String
End Class
