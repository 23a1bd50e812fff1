Option Explicit On 
Imports System.Collections


#Region " TypeFilter class "

''' <summary>
'''     Holder String for Exception Management settings values.
''' </summary>
Public Class TypeFilter

#Region " Instance variables "

    ''' <summary>
    ''' Starts False; only a caller setting it changes this.
    ''' </summary>
    Private m_acceptAllTypes As Boolean = False
    ''' <summary>
    ''' Starts empty and is never Nothing.
    ''' </summary>
    Private m_types As New System.Collections.ArrayList()

#End Region

#Region " Constructors "

    ''' <summary>
    '''     CTOR.
    ''' </summary>
    Public Sub New()
    End Sub


#End Region

#Region " Properties "

    ''' <summary>
    '''     Gets or sets the flag that tells whether ALL object
    '''     types should be accepted.
    ''' </summary>
    Public Property AcceptAllTypes() As Boolean
        Get
            Return m_acceptAllTypes
        End Get

        Set(ByVal Value As Boolean)
            m_acceptAllTypes = Value
        End Set
    End Property

    ''' <summary>
    '''     Gets the list of accepted types.
    ''' </summary>
    '''
    Public ReadOnly Property Types() As ArrayList
        Get
            ' This returns the live untyped list, so callers can add any object and nothing
            ' here checks what entries hold.
            Return m_types
        End Get
    End Property

#End Region

End Class

#End Region
