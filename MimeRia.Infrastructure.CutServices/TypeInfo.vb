' Pairs a System.Type with a flag that says whether subclasses of that type are included; both
' properties are plain get and set with no checks.
Option Explicit On


#Region " TypeInfo class "

''' <summary>
'''     Holder String.
''' </summary>
Public Class TypeInfo

#Region " Instance variables "

    ''' <summary>
    ''' Stays Nothing until ClassType is assigned, while IncludeSubClasses starts as False.
    ''' </summary>
    Private m_classType As System.Type
    Private m_includeSubClasses As Boolean = False

#End Region

#Region " Constructors "

    ''' <summary>
    '''     CTOR.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region " Properties "

    Public Property IncludeSubClasses() As Boolean
        Get
            Return m_includeSubClasses
        End Get

        Set(ByVal Value As Boolean)
            m_includeSubClasses = Value
        End Set
    End Property


    Public Property ClassType() As Type
        Get
            Return m_classType
        End Get

        Set(ByVal Value As Type)
            m_classType = Value
        End Set
    End Property

#End Region

End Class

#End Region
