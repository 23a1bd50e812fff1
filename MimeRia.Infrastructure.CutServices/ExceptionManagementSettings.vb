Option Explicit On 
Imports System.Collections


#Region " ExceptionManagementSettings class "

''' <summary>
'''     Holder String for Exception Management system settings values.
''' </summary>
Public Class ExceptionManagementSettings

#Region " Instance variables "

    ''' <summary>
    ''' Exception management starts On unless a caller sets Mode.
    ''' </summary>
    Private m_mode As ExceptionManagementMode = ExceptionManagementMode.On
    ''' <summary>
    ''' The list is never Nothing; it starts empty.
    ''' </summary>
    Private m_publishers As New System.Collections.ArrayList()

#End Region

#Region " Constructors "

    ''' <summary>
    '''     CTOR.
    ''' </summary>
    Public Sub New()
    End Sub


#End Region

#Region " Add Publisher Method "
    ''' <summary>
    ''' There is no check for Nothing or duplicates, so this is the same as adding to Publishers
    ''' directly.
    ''' </summary>
    Public Sub AddPublisher(ByVal publisher As PublisherSettings)
        Me.Publishers.Add(publisher)
    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    '''     Gets or sets the mode (ON or OFF) for ExceptionManagement.
    ''' </summary>
    Public Property Mode() As ExceptionManagementMode
        Get
            Return m_mode
        End Get

        Set(ByVal Value As ExceptionManagementMode)
            m_mode = Value
        End Set
    End Property


    ''' <summary>
    '''     Gets a System.Collections.IList of PublisherSettings.
    ''' </summary>
    Public ReadOnly Property Publishers() As System.Collections.ArrayList
        Get
            ' This returns the live list, so callers can add or remove entries without
            ' AddPublisher.
            Return m_publishers
        End Get
    End Property

#End Region

End Class

#End Region
