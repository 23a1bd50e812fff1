Option Strict On
Imports System.Runtime.InteropServices

''' <summary>
''' ComClass builds the COM interface from the public members, so ClassInterface is None. Guid
''' and ComClass share ClassId, so both keep the same identity.
''' </summary>
<Serializable(), _
ComClass(TJMessages.ClassId, TJMessages.InterfaceId, TJMessages.EventsId)> _
Public Class TJMessages
    Private _messages As ArrayList


    Public Sub New()
        _messages = New ArrayList
    End Sub
    Public Sub Clear()
        _messages.Clear()
    End Sub
    ''' <summary>
    ''' An index outside 0 to Count - 1 is ignored and does not throw.
    ''' </summary>
    Public Sub Remove(ByVal messageIndex As Integer)
        If messageIndex >= 0 AndAlso messageIndex < _messages.Count Then
            _messages.RemoveAt(messageIndex)
        End If
    End Sub
    Public Function Count() As Integer
        Return _messages.Count
    End Function
    ''' <summary>
    ''' Nothing is accepted and counts as a message.
    ''' </summary>
    Public Sub Add(ByVal messageObject As TJMessage)
        _messages.Add(messageObject)
    End Sub


    ''' <summary>
    ''' Unlike Remove, an out-of-range index here throws ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Property Item(ByVal messageIndex As Integer) As TJMessage
        Get
            Return CType(_messages(messageIndex), TJMessage)
        End Get
        Set(ByVal newMessage As TJMessage)
            _messages(messageIndex) = newMessage
        End Set
    End Property

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Friend Const ClassId As String = "982CCCFE-A0F9-42fe-B9A1-73B128776FF6"
    Friend Const InterfaceId As String = "9510A66C-8AC1-4e5f-A2CE-B7181491D08C"
    Friend Const EventsId As String = "5DD094C8-8679-4097-AA5F-44E5FADDFE79"
#End Region
End Class
