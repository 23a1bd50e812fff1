' Defines the keys that PresenterDelegates registers handlers under and PresenterProxy dispatches
' on. Each shared prototype is created against one shared-support object tied to this type. A
' nested Names enum with a parse helper sits alongside the keys.
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

''' <summary>
''' Type-safe enumeration. Each shared SYREVANPrototype field below is one key that PresenterProxy uses
''' to find a handler.
''' </summary>
<CLSCompliant(False)> _
Public Class PresenterType
    Inherits SYREVANFacadeBase


#Region "Static Initialisation "

    ''' <summary>
    ''' Declared before the prototypes because shared fields initialise in textual order, and each
    ''' prototype constructor receives this object, so it must already exist.
    ''' </summary>
    Protected Shared pSYREVANSharedSupport As New SYREVANSharedSupport(GetType(PresenterType))

    ''' <summary>
    ''' PresenterDelegates registers no handler under Test.
    ''' </summary>
    Public Shared Test As New SYREVANPrototype(pSYREVANSharedSupport, "Test")
    Public Shared BuildAndShowValidatePMD As New SYREVANPrototype(pSYREVANSharedSupport, "BuildAndShowValidatePMD")

    Public Shared BuildColorProgressBar As New SYREVANPrototype(pSYREVANSharedSupport, "BuildColorProgressBar")
    Public Shared ShowColorProgressBar As New SYREVANPrototype(pSYREVANSharedSupport, "ShowColorProgressBar")
    Public Shared ObserveColorProgressBar As New SYREVANPrototype(pSYREVANSharedSupport, "ObserveColorProgressBar")
    Public Shared UpdateColorProgressBar As New SYREVANPrototype(pSYREVANSharedSupport, "UpdateColorProgressBar")
    Public Shared CloseColorProgressBar As New SYREVANPrototype(pSYREVANSharedSupport, "CloseColorProgressBar")

    Public Shared BuildOptimizerProgress As New SYREVANPrototype(pSYREVANSharedSupport, "BuildOptimizerProgress")
    Public Shared ShowOptimizerProgress As New SYREVANPrototype(pSYREVANSharedSupport, "ShowOptimizerProgress")
    Public Shared ObserveOptimizerProgress As New SYREVANPrototype(pSYREVANSharedSupport, "ObserveOptimizerProgress")
    Public Shared UpdateOptimizerProgressRatio As New SYREVANPrototype(pSYREVANSharedSupport, "UpdateOptimizerProgressRatio")
    Public Shared UpdateOptimizerRecipeResults As New SYREVANPrototype(pSYREVANSharedSupport, "UpdateOptimizerRecipeResults")
    Public Shared CloseOptimizerProgress As New SYREVANPrototype(pSYREVANSharedSupport, "CloseOptimizerProgress")

    ''' <summary>
    ''' Both this and the shared ISFT property return the first prototype registered with
    ''' pSYREVANSharedSupport.
    ''' </summary>
    Public Overrides ReadOnly Property FirstItem() As ISFT
        Get
            Return pSYREVANSharedSupport.FirstItem
        End Get
    End Property

    Public Shared ReadOnly Property ISFT() As ISFT
        Get
            Return pSYREVANSharedSupport.FirstItem()
        End Get
    End Property

    Protected Sub New()
    End Sub

    Public Shared Function GetInstance() As PresenterType
        Return New PresenterType
    End Function
#End Region



    ' Actual enums
#Region "Names "

    Public Enum Names
        DryRun
        Execute
    End Enum

    ' provides enum value given name
    Function EnumName(ByVal [string] As String) As Names
        Return CType([Enum].Parse(GetType(Names), [string]), Names)
    End Function

#End Region


End Class
