' Writes a BVXDataSet to disk: it is serialised to memory, reloaded as XML, consolidated when the
' BVXConsolidateParts setting is true, and written as a header line plus the content of the first
' BVXDataSet element. Any error is reported and gives False, and the writer is closed either way.
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
Imports System.Xml
Imports System.IO

Public Class BVXDataSetToBVXfileAdapter
    Private Const HEADER As String = "<?xml version=""1.0"" standalone=""yes""?>"
    Private configFacade As ConfigValueFacade

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As BVXDataSetToBVXfileAdapter
        Return New BVXDataSetToBVXfileAdapter()
    End Function

    Public Function Adapt(ByRef BVX As BVXDataSet, ByRef filename As String) As Boolean

        Dim retVal As Boolean
        Dim sw As StreamWriter = Nothing

        Try
            Dim ms As MemoryStream
            Dim xds As XMLDataSet
            Dim nodesCollection As XmlNodeList

            ms = New MemoryStream
            BVX.WriteXml(ms)
            xds = New XMLDataSet(ms)
            ' Selected before consolidation, but the simplifier edits the same document in place,
            ' so the written content includes its changes.
            nodesCollection = xds.findAllNodes("BVXDataSet")

            If CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.BVXConsolidateParts.Name).Value) Then
                Dim simplifierAdapter As BVXDataSetSimplifierAdapter = BVXDataSetSimplifierAdapter.GetInstance
                simplifierAdapter.Adapt(xds.XmlDataDoc)
            End If

            sw = New StreamWriter(filename)
            sw.WriteLine(HEADER)
            ' InnerXml writes only the children, without the BVXDataSet tags themselves.
            sw.Write(nodesCollection.Item(0).InnerXml)

            retVal = True
        Catch ex As Exception
            ExceptionService.Notify(ex)
            retVal = False
        Finally
            If Not sw Is Nothing Then sw.Close()
        End Try
        Return retVal
    End Function

End Class
