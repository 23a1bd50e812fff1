' Declares publishing an exception together with extra details and configuration settings, each
' given as its own NameValueCollection.
Imports System, System.Resources
Imports System.Collections.Specialized
Public Interface IExceptionPublisher

    Sub Publish(ByVal exception As Exception, _
                ByVal additionalInfo As NameValueCollection, _
                ByVal configSettings As NameValueCollection)
End Interface
