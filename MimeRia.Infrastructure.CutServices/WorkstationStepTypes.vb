#Region " Imports "
Imports System.Collections.Generic
Imports System
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
#End Region

''' <summary>
'''SF Type Prototypes for the workstation factory/facade 
''' </summary>
''' <CreateDate>4/21/2007</CreateDate>
''' <Usage> The enum list is expected to grow with additional instance creation
''' method that correspond to direct control by a SF/SYREVAN. Typically the SF-workstation
''' factory will affect transitions on-behalf-of/authorized-by a SF/SYREVAN</Usage>
<System.CLSCompliant(False)> _
Public Class WorkstationStepTypes
  Inherits MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.SYREVANFacadeBase

#Region "Aggregated SYREVAN Prototypes & Factories"
  ''' <summary>
  ''' This must stay above the prototypes, because shared initializers run in textual order and
  ''' they receive it.
  ''' </summary>
  Protected Shared pSYREVANSharedSupport As New SYREVANSharedSupport(GetType(WorkstationStepTypes))

  Public Enum Names
    DryRun
    Execute
  End Enum

  ''' <summary>
  ''' Prototype names match the Names entries, so EnumName can map them.
  ''' </summary>
  Public Shared DryRun As New MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, "DryRun")
  Public Shared Execute As New MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN.SYREVANPrototype(pSYREVANSharedSupport, "Execute")

  Protected Sub New()
  End Sub

  Public Shared Function GetInstance() As WorkstationStepTypes
    Return New WorkstationStepTypes
  End Function

  ''' <summary>
  ''' Unlike TextDirections.EnumName, this has no default. Unknown or differently cased text
  ''' throws.
  ''' </summary>
  Public Function EnumName(ByVal [string] As String) As WorkstationStepTypes.Names
    Return System.Enum.Parse(GetType(WorkstationStepTypes.Names), [string])
  End Function

  Public Overrides ReadOnly Property FirstItem() As ISFT
    Get
      ' All instances read the same shared support, so they see one list.
      Return pSYREVANSharedSupport.FirstItem()
    End Get
  End Property
#End Region
End Class
