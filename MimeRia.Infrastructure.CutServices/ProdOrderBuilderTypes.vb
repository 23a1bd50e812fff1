Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

''' <summary>
'''    SYREVAN wrapper for the ProdOrderBuilder classes
''' </summary>
''' <remarks>
''' Enumerating templates for factory seems to be a source of trouble for commit observer
''' pattern. This is being avoided here by creating explicit SYREVAN primitives that could have 
''' helper classes to ease the use in client code
''' </remarks>
<CLSCompliant(False)> _
Public Class ProdOrderBuilderTypes
    Inherits SYREVANFacadeBase

    ''' <summary>
    ''' Every prototype shares this one support object, and FirstItem reads from it.
    ''' </summary>
    Protected Shared pSYREVANSharedSupport As New SYREVANSharedSupport(GetType(ProdOrderBuilderTypes))
    Public Shared ProdOrderBuilderVirtual As New SYREVANPrototype(pSYREVANSharedSupport, "Virtual")
    Public Shared ProdOrderBuilderReal As New SYREVANPrototype(pSYREVANSharedSupport, "Real")

#Region " Constructors "
    Protected Sub New()

    End Sub
#End Region

#Region " Session Factories "
    Shared Function GetInstance() As ProdOrderBuilderTypes
        Return New ProdOrderBuilderTypes
    End Function
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Enum.Parse is case-sensitive here and throws ArgumentException for a name that is not a
    ''' member of Names.
    ''' </summary>
    Function EnumName(ByVal [string] As String) As Names
        Return CType([Enum].Parse(GetType(Names), [string]), ProdOrderBuilderTypes.Names)
    End Function
#End Region

#Region " Public Enums "
    ''' <summary>
    ''' Member names match the two shared prototype fields, so EnumName accepts exactly those names.
    ''' </summary>
    Public Enum Names
        ProdOrderBuilderVirtual
        ProdOrderBuilderReal
    End Enum
#End Region

#Region " Overrides "
    Public Overrides ReadOnly Property FirstItem() As ISFT
        Get
            Return pSYREVANSharedSupport.FirstItem
        End Get
    End Property


#End Region

End Class
