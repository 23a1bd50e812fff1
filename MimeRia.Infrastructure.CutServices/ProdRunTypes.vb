' Declares the two production run kinds as shared SYREVANPrototype entries labelled Batch and
' Produce. Both are registered in one SYREVANSharedSupport keyed on this type, and a matching
' Names enumeration sits alongside them.
Imports System
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.Library
Imports System.Data.SqlClient
Imports System.Math
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

<CLSCompliant(False)> Public Class ProdRunTypes
    Inherits SYREVANFacadeBase

    ''' <summary>
    ''' Declared before the prototypes so it already exists when their shared initializers pass it
    ''' in.
    ''' </summary>
    Protected Shared pSYREVANSharedSupport As New SYREVANSharedSupport(GetType(ProdRunTypes))

    Public Shared ScheduleProdRun As SYREVANPrototype = New SYREVANPrototype(pSYREVANSharedSupport, "Batch")
    Public Shared ProduceProdRun As SYREVANPrototype = New SYREVANPrototype(pSYREVANSharedSupport, "Produce")

    Public Enum Names
        ScheduleProdRun = 0
        ProduceProdRun
    End Enum

    Protected Sub New()

    End Sub


    Public Overrides ReadOnly Property FirstItem() As ISFT
        Get
            Return pSYREVANSharedSupport.FirstItem
        End Get
    End Property

    Public Shared Shadows Function GetInstance() As ProdRunTypes
        Return New ProdRunTypes
    End Function

    Public Function EnumName(ByVal [String] As String) As Names

        ' Enum.Parse is case-sensitive here: ProduceProdRun gives 1, and an unknown name throws
        ' ArgumentException.
        Return CType(System.Enum.Parse(GetType(Names), [String]), Names)

    End Function

End Class
