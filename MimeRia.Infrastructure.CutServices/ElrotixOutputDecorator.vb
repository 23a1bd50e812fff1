Imports MimeRia.Infrastructure
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Library
Imports System
Imports System.Collections
Imports System.Xml

Partial Public Class ElrotixOutputDecorator
    Inherits MimeRia.Infrastructure.CutServices.RecipeResultsDecoratorBase

#Region "Static Instance"

    Private Sub New()
        ' The destination for reusable leftovers is read once, when GetInstance builds the
        ' instance.
        _elroTixLocation = MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.CutAlternateOutputLocation.Name).Value
    End Sub

    Public Shared Function GetInstance() As ElrotixOutputDecorator
        Return New ElrotixOutputDecorator()
    End Function
#End Region

    Dim _elroTixLocation As String


    Public Sub decorate(ByVal recipeResultsCollection As Microsoft.VisualBasic.Collection, ByVal invChanges As ArrayList, ByVal Workorder As String, ByVal thisProduct As String)
        Dim rs As RecipeResults
        Dim length As Double

        Dim invRecord As InvXform
        ' Only products whose code parses as an integer get elrotix routing.
        If VerifyCanDecorate(recipeResultsCollection) AndAlso IsCuttable(thisProduct) Then

            Dim pb As PutbackRoundingAdapter = PutbackRoundingAdapter.GetInstance()

            For Each rs In recipeResultsCollection
                If rs.Elrotix Then

                    ' Sets the work order node that GetElrotixLength reads, so it must come
                    ' first.
                    pWONode = GetWorkorderNodeByName(Workorder)
                    length = GetElrotixLength(rs)
                    For Each invRecord In invChanges
                        'change code to use the original length instead of summation of individual piece lengths
                        ' to account for rounding differences
                        If Math.Abs(invRecord.Length - length) < 0.001 Then
                            invRecord.Length = pb.RoundedPutback(thisProduct, invRecord.Length, invRecord.UOM)
                            invRecord.DestLocation = _elroTixLocation
                        End If
                    Next
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns the decimal length of the material list entry with the highest product index, or 0
    ''' when that index is past the end. Example: indices 2, 5, 3 read entry 5 at mat(4).
    ''' </summary>
    Private Function GetElrotixLength(ByVal rs As RecipeResults) As Double
        Dim mat As XmlNodeList
        Dim End_ As Integer
        Dim ProdIx() As Integer
        Dim mlNode As XmlNode
        Dim ProdIxCtr As Integer
        Dim sumOfPc As Double

        mat = pWONode.SelectNodes("./materialListDetail")

        ProdIx = rs.GetProdIx()

        For ProdIxCtr = 0 To ProdIx.Length - 1
            'find the largest ProdIx
            If End_ < ProdIx(ProdIxCtr) Then
                End_ = ProdIx(ProdIxCtr)
            End If
        Next

        If End_ <= mat.Count Then
            mlNode = mat(End_ - 1)

            sumOfPc = CDbl(mlNode.SelectSingleNode("./lengthDetail/decimalLength").InnerText)

        End If

        Return sumOfPc

    End Function
    Private Function GetWorkorderNodeByName(ByVal workorder As String) As XmlNode
        Dim workorderXMLNodes As XmlNodeList = WorkOrderFacade.GetInstance.GetXmlNodeListWorkOrderByName(workorder)
        Return workorderXMLNodes.Item(0)
    End Function

    ''' <summary>
    ''' Null, non-numeric and overflowing codes all fail Integer.Parse and count as not cuttable.
    ''' </summary>
    Private Function IsCuttable(ByVal product As String) As Boolean
        ' determine if cuttable by converting to a number, if fail, 
        ' then not number and thus no elrotix and not interested

        Try
            Integer.Parse(product)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
