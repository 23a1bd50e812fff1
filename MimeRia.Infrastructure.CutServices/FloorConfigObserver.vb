Imports MimeRia.Infrastructure.bribeLioSharedServices.Client
Imports MimeRia.Infrastructure.Library

''' <summary>
''' Attaches FloorConfigObserver to the configuration subject through ConfigObservationProxy.
''' </summary>
Public Class FloorConfigObserverMediator
    'Observer uses Mediator to create a "subject" proxy.  
    'proxies know Subject interface only

    Private Sub New()
        'Nothing to do.
    End Sub

    Public Shared Function GetInstance() As FloorConfigObserverMediator
        Return New FloorConfigObserverMediator
    End Function

    Public Sub SetObservers()
        Dim configObserver As bribeLioSharedServices.Observer.IObserver
        Dim observationProxy As ConfigObservationProxy

        ' FloorConfigObserver.GetInstance returns a new object on every call, so each
        ' SetObservers call attaches one more observer.
        observationProxy = ConfigObservationProxy.GetInstance

        'Hook in the new Plant FloorConfigObserver.  
        configObserver = FloorConfigObserver.GetInstance

        'Attach the FloorConfigObserver to the Subject proxy
        observationProxy.Attach(configObserver)

    End Sub

End Class

Public Class FloorConfigObserver
    Implements bribeLioSharedServices.Observer.IObserver

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As FloorConfigObserver
        Return New FloorConfigObserver
    End Function

    Public Function Update(ByVal state As String) As Boolean Implements bribeLioSharedServices.Observer.IObserver.Update

    End Function

    ''' <summary>
    ''' dataObject is not passed on; both overloads end in the one-argument Update.
    ''' </summary>
    Public Function Update(ByVal state As String, ByRef dataObject As Object) As Boolean Implements bribeLioSharedServices.Observer.IObserver.Update
        Update(state)

    End Function

    ''' <summary>
    ''' Marking the manager uninitialized makes the next ProtoManager.GetInstance clear all
    ''' named prototypes and run every IProtoInit again.
    ''' </summary>
    Private Sub SetProtoManState()
        'ProtoManager is a Singleton
        ProtoManager.GetInstance.IsInitialized = False
    End Sub

End Class
