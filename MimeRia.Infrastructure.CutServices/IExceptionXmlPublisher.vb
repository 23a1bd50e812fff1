' Same publishing shape as IExceptionPublisher, but the exception information arrives as an
' XmlDocument instead of an Exception.
Imports System.Xml
Imports System.Collections.Specialized

Public Interface IExceptionXmlPublisher

    Sub Publish(ByVal exceptionInfo As XmlDocument, _
                ByVal configSettings As NameValueCollection)
End Interface
