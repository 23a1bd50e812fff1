' One typed message argument: a category and a type taken from the TJEnums.Messages enumerations,
' plus an untyped value, all freely settable after construction.
Option Strict On

Imports MimeRia.Infrastructure.CutServices.TJEnums.Messages


<Serializable()> _
Public Class TJMessageParameter


    Private _paramCategory As ParamCategory
    Private _paramType As ParamType
    ''' <summary>
    ''' Holds a fresh placeholder object rather than Nothing until a value is assigned; the
    ''' three-argument constructor or the setter can still store Nothing here.
    ''' </summary>
    Private _paramValue As Object = New Object

    Public Sub New()

    End Sub

    Public Sub New(ByVal paramCategory As ParamCategory, ByVal ParamType As ParamType, ByVal ParamValue As Object)
        _paramCategory = paramCategory
        _paramType = ParamType
        _paramValue = ParamValue
    End Sub

    Public Property ParameterCategory() As ParamCategory
        Get
            Return Me._paramCategory
        End Get

        Set(ByVal Value As ParamCategory)
            Me._paramCategory = Value
        End Set
    End Property
    Public Property ParameterType() As ParamType
        Get
            Return Me._paramType
        End Get

        Set(ByVal Value As ParamType)
            Me._paramType = Value
        End Set
    End Property

    Public Property ParameterValue() As Object
        Get
            Return Me._paramValue
        End Get

        Set(ByVal Value As Object)
            Me._paramValue = Value
        End Set
    End Property


End Class
