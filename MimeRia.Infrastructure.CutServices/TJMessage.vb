' A message record that carries an integer ID, a developer-facing text and an ordered collection
' of TJMessageParameter entries. The ComClass attribute and the GUID constants at the end of the
' class expose it to COM.
Option Strict On
Imports System.Runtime.InteropServices


''' <summary>
''' Serializing a message also serializes its parameter collection, which is itself marked
''' Serializable, so every parameter value inside it must be of a serializable type too.
''' </summary>
<Serializable(), _
ComClass(TJMessage.ClassId, TJMessage.InterfaceId, TJMessage.EventsId)> _
Public Class TJMessage
    Private _id As Integer
    Private _devMessage As String
    ''' <summary>
    ''' Starts as an empty collection, so a message built by the parameterless or two-argument
    ''' constructor always has a usable Parameters list.
    ''' </summary>
    Private _parameterCol As TJMessageParameters = New TJMessageParameters

    Public Sub New()
    End Sub

    Public Sub New(ByVal ID As Integer, ByVal devMessage As String, ByVal Parameters As TJMessageParameters)
        _id = ID
        _devMessage = devMessage
        ' Stores the caller's collection reference itself, so parameters added later through
        ' either reference show up in both; passing Nothing replaces the default empty list.
        _parameterCol = Parameters
    End Sub
    Public Sub New(ByVal ID As Integer, ByVal devMessage As String)
        _id = ID
        _devMessage = devMessage
    End Sub
    Public Property ID() As Integer
        Get
            Return Me._id
        End Get

        Set(ByVal Value As Integer)
            Me._id = Value
        End Set
    End Property
    Public Property DevMessage() As String
        Get
            Return Me._devMessage
        End Get

        Set(ByVal Value As String)
            Me._devMessage = Value
        End Set
    End Property

    Public Property Parameters() As TJMessageParameters
        Get
            Return Me._parameterCol
        End Get

        Set(ByVal Value As TJMessageParameters)
            Me._parameterCol = Value
        End Set
    End Property


#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Friend Const ClassId As String = "DC458D86-A96B-4612-81AA-173CDEFB2E20"
    Friend Const InterfaceId As String = "73C799DF-504B-4e99-B838-2C2FBC12C192"
    Friend Const EventsId As String = "28BAEA86-E65C-4f18-A83E-2F4E3F024444"
#End Region
End Class
