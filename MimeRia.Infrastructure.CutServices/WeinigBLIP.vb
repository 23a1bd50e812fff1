' Labeling step for Weinig files, which the shared strategy's Execute runs before formatting.
' Instances come only from GetInstance.
Option Strict On
Option Explicit On 


Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library

Public Class WeinigBLIP
    Inherits BLIPBase

    Private Sub New()
    End Sub

#Region " SHARED METHODS "
    Public Shared Function GetInstance() As WeinigBLIP
        ' Factory Method for creating a new instance
        Return New WeinigBLIP()
    End Function

#End Region

#Region " IMPLEMENTATION "
    ''' <summary>
    ''' Returns at once, leaving the labels and the iterator unchanged.
    ''' </summary>
    Public Overrides Sub UpdateLabeling(ByRef WOnodeIter As System.Xml.XPath.XPathNodeIterator)
        Exit Sub
    End Sub

#End Region

End Class
