' Numbers the bundles of each job in a work order by writing a 1-based sequence into the
' bundle-order element of the material-list nodes. Decorate walks the recipe results and their
' produced pieces from last to first. For each piece it reads the function, job ID and bundle ID
' through the work-order facade and collects distinct bundle IDs per job, counting only job
' pieces. Reversing each list orders bundles by where their last piece falls, and a second pass
' over the material-list nodes writes each bundle's position. The method returns Nothing; its
' effect is the edit of the XML.
Imports System.Xml
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.Library

Public Class AddBundleSequenceToWorkOrder : Inherits WorkOrderDecoratorBase

#Region "Constructors"
    ' constructor
    Private Sub New()
        pWOF = WorkOrderFacade.GetInstance
    End Sub

    ' factory
    Public Shared Function GetInstance() As AddBundleSequenceToWorkOrder
        Return New AddBundleSequenceToWorkOrder
    End Function
#End Region

    Public Overrides Function Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection, ByRef prepullCollection As PrepulledPieceCollection, ByVal WOIter As System.Xml.XPath.XPathNodeIterator) As Microsoft.VisualBasic.Collection
        Dim recipeIndex As Integer = 0
        Dim recipeResults As RecipeResults
        Dim prodCntIndex As Integer = 0
        Dim bundleOrderNode As XmlNode
        Dim mlNodeListCol As XmlNodeList
        Dim bundleOrderHash As New Hashtable
        Dim bundleList As ArrayList
        Dim currentJobID As String = ""
        Dim currentBundleID As String = ""
        Dim currentFunction As String = ""
        Dim prodIx() As Integer
        Dim ix As Integer

        ' A null or empty collection, or one whose first item's type name differs from
        ' RecipeResults, leaves the XML untouched; every path ends by returning Nothing.
        If recipeResultsCollection Is Nothing Then
            Return Nothing
        ElseIf recipeResultsCollection.Count <= 0 Then
            Return Nothing
        ElseIf recipeResultsCollection.Item(1).GetType.Name().Equals(GetType(RecipeResults).Name) Then

            ' build hash table of job IDs, each containing a 
            ' arraylist of bundle IDs for this work order piece/job

            recipeIndex = recipeResultsCollection.Count
            Do While recipeIndex >= 1
                recipeResults = CType(recipeResultsCollection.Item(recipeIndex), RecipeResults)
                ' Both loops run backwards: recipes from Count down to 1, since Collection is
                ' 1-based, and pieces from ProdCnt-1 down to 0.
                prodCntIndex = recipeResults.ProdCnt - 1

                Do While prodCntIndex >= 0

                    prodIx = recipeResults.GetProdIx
                    ' Product indices are stored 1-based; subtracting 1 gives the zero-based index
                    ' the material-list lookups take.
                    ix = prodIx(prodCntIndex) - 1
                    currentFunction = GetPieceFunction(WOIter, ix)
                    currentJobID = GetJobID(WOIter, ix)
                    currentBundleID = GetBundleID(WOIter, ix)

                    ' initialize arraylist for this job 
                    If Not bundleOrderHash.ContainsKey(currentJobID) Then
                        ' Only a job piece creates a job's entry; a job met first through another
                        ' piece function finds no list and is skipped below.
                        If currentFunction.Equals(PieceFunctionTypes.Job.Description) Then bundleOrderHash.Add(currentJobID, New ArrayList)
                    End If
                    bundleList = CType(bundleOrderHash.Item(currentJobID), ArrayList)

                    If bundleList IsNot Nothing Then
                        ' add the bundle ID to this job collection if not
                        ' already present and part is a job-part
                        If Not bundleList.Contains(currentBundleID) Then
                            If currentFunction.Equals(PieceFunctionTypes.Job.Description) Then bundleList.Add(currentBundleID)
                        End If
                    End If

                    prodCntIndex = prodCntIndex - 1
                Loop ' while prodcount

                recipeIndex = recipeIndex - 1
            Loop ' while tplcount

            ' Example: forward piece order A, B, A, C is seen backwards as C, A, B, the second A
            ' being a duplicate, and reversing gives B, A, C, so each bundle is ranked by its last
            ' piece.
            For Each bundleList In bundleOrderHash.Values
                bundleList.Reverse()
            Next

            mlNodeListCol = GetMLNodeList(WOIter)

            For Each mlNode As XmlNode In mlNodeListCol
                bundleList = CType(bundleOrderHash.Item(pWOF.GetXmlNodeListJobID(mlNode).Item(0).InnerText), ArrayList)
                bundleOrderNode = pWOF.GetXmlNodeListBundleOrder(mlNode).Item(0)
                If bundleOrderNode IsNot Nothing AndAlso bundleList IsNot Nothing Then
                    ' A bundle ID missing from the job's list gives IndexOf -1 and so writes 0; a
                    ' node whose job has no list keeps its old value.
                    bundleOrderNode.InnerText = bundleList.IndexOf(pWOF.GetXmlNodeListBundleID(mlNode).Item(0).InnerText) + 1
                End If
            Next
        End If

        Return Nothing

    End Function

    Private Function GetBundleID(ByRef WOIter As XPathNodeIterator, ByVal prodIx As Integer) As String

        Return Me.pWOF.GetMLBundleID(Me.pWOF.GetMaterialListDetailIteratorAtIndex(WOIter, prodIx))

    End Function

    Private Function GetPieceFunction(ByRef WOIter As XPathNodeIterator, ByVal prodIx As Integer) As String

        Return Me.pWOF.GetMLPieceFunction(Me.pWOF.GetMaterialListDetailIteratorAtIndex(WOIter, prodIx))

    End Function


End Class
