Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports Infra = MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices

Partial Public Class AddCartSequenceToWorkOrder
    Inherits MimeRia.Infrastructure.CutServices.WorkOrderDecoratorBase

    Private Const DEFAULT_CART_ID As Integer = 1

    ''' <summary>
    ''' The constructor is private, so instances come only from GetInstance.
    ''' </summary>
    Private Sub New()
        pWOF = WorkOrderFacade.GetInstance()
    End Sub

    ''' <summary>
    ''' Every call returns a new instance. This is not a singleton.
    ''' </summary>
    Public Shared Function GetInstance() As AddCartSequenceToWorkOrder
        Return New AddCartSequenceToWorkOrder()
    End Function

    ''' <summary>
    ''' Numbers physical carts in the order they finish on the outfeed, and puts an end-of-cart
    ''' label on each cart's last piece. Carts that appear only among prepulled pieces are
    ''' numbered after all others.
    ''' </summary>
    Public Overrides Function Decorate(ByRef recipeResultsCollection As Microsoft.VisualBasic.Collection, ByRef prepullCollection As PrepulledPieceCollection, ByVal WOIter As System.Xml.XPath.XPathNodeIterator) As Microsoft.VisualBasic.Collection

        Dim NodeIx As Integer = 0
        Dim xmlListOutfeedCartId As XmlNode
        Dim xmlListPhysicalCartID As XmlNode
        Dim PieceCntForBoard As Integer = 0
        Dim MLNodeIx As Integer = 0

        Dim alSequencedCartsInWorkOrder As New ArrayList()
        Dim OutFeedCartID As String : OutFeedCartID = ""
        Dim JobID As String : JobID = ""
        Dim CartKey As String : CartKey = ""
        Dim PieceFunction As String : PieceFunction = ""
        Dim OutfeedOptimization As String : OutfeedOptimization = ""
        Dim [xor] As RecipeResults
        Dim ProdIxIx As Integer
        Dim ProdIxs() As Integer

        ' The type test checks only the first item, and only by name. When it fails, no carts
        ' are sequenced, but prepulled carts and the physical cart IDs are still processed.
        If Not recipeResultsCollection Is Nothing AndAlso recipeResultsCollection.Count > 0 AndAlso recipeResultsCollection(1).GetType().Name.Equals(GetType(RecipeResults).Name) Then

            NodeIx = recipeResultsCollection.Count

            ' Boards are walked from last to first, and pieces within each board from last to
            ' first. Because of this, the first time a cart key is met is that cart's last
            ' piece in outfeed order.
            Do While (NodeIx >= 1)

                [xor] = CType(recipeResultsCollection.Item(NodeIx), RecipeResults)
                PieceCntForBoard = [xor].ProdCnt - 1

                Do While (PieceCntForBoard >= 0)
                    ProdIxs = [xor].GetProdIx()
                    ' Product indexes are one-based. Subtracting one gives the zero-based
                    ' material-list position.
                    ProdIxIx = ProdIxs(PieceCntForBoard) - 1

                    PieceFunction = GetPieceFunction(WOIter, ProdIxIx)
                    JobID = GetJobID(WOIter, ProdIxIx)
                    OutFeedCartID = GetOutfeedCartID(WOIter, ProdIxIx)
                    OutfeedOptimization = GetOutfeedOptimization(WOIter, ProdIxIx)

                    CartKey = GetCartKey(JobID, OutFeedCartID)


                    'first time seen
                    If Not alSequencedCartsInWorkOrder.Contains(CartKey) AndAlso Not OutfeedOptimization.Equals(MimeRia.Infrastructure.CutServices.OutfeedOptimization.None.ToString) _
                        AndAlso PieceFunction.Equals(MimeRia.Infrastructure.CutServices.PieceFunctionTypes.Job.Description) Then
                        alSequencedCartsInWorkOrder.Add(CartKey)
                        ' This runs once per cart key, so each cart gets exactly one label, on
                        ' its last piece.
                        AddEndOfCartLabel(WOIter, ProdIxIx)
                    End If

                    PieceCntForBoard -= 1
                Loop

                NodeIx -= 1
            Loop
        End If

        ' The list was built in reverse outfeed order. Reversing it numbers carts by when
        ' their last piece leaves. Example: board 1 is {A}, board 2 is {B, A}. The backward
        ' walk gives [A, B], which reverses to [B, A], so B becomes cart 1 and A becomes cart
        ' 2.
        alSequencedCartsInWorkOrder.Reverse()

        If Not prepullCollection Is Nothing AndAlso prepullCollection.PrepulledPieceCount > 0 Then
            Dim alSequencedCartsInPrePullCollection As New ArrayList()
            Dim enumPrepullCollection As System.Collections.IEnumerator = prepullCollection.GetPrepullEnum()
            Dim currentPrepullPieceObj As PrepulledPieceCollection.PrepulledPiece
            Dim myProdIx As Integer
            Dim sCartKey As String

            Do While enumPrepullCollection.MoveNext
                currentPrepullPieceObj = CType(enumPrepullCollection.Current, PrepulledPieceCollection.PrepulledPiece)
                myProdIx = currentPrepullPieceObj.ProdIx
                JobID = GetJobID(WOIter, myProdIx)
                OutFeedCartID = GetOutfeedCartID(WOIter, myProdIx)
                OutfeedOptimization = GetOutfeedOptimization(WOIter, myProdIx)
                CartKey = GetCartKey(JobID, OutFeedCartID)
                ' Unlike the work-order loop, piece function is not checked here, and no
                ' end-of-cart label is added.
                If (Not alSequencedCartsInWorkOrder.Contains(CartKey)) AndAlso Not alSequencedCartsInPrePullCollection.Contains(CartKey) AndAlso Not OutfeedOptimization.Equals(MimeRia.Infrastructure.CutServices.OutfeedOptimization.None.ToString) Then
                    alSequencedCartsInPrePullCollection.Add(CartKey)
                End If
            Loop

            ' Keys are sorted as strings, so "10" comes before "9".
            alSequencedCartsInPrePullCollection.Sort()

            ' Appending after the work-order carts gives prepulled-only carts the highest
            ' numbers.
            For Each sCartKey In alSequencedCartsInPrePullCollection
                alSequencedCartsInWorkOrder.Add(sCartKey)
            Next

        End If

        Dim xmlListMLNode As XmlNodeList = GetMLNodeList(WOIter)
        For Each xmlMLNodeInstance As XmlNode In xmlListMLNode
            ' XmlNodeList.Item returns Nothing when the element is absent. The checks below
            ' then skip that node.
            xmlListOutfeedCartId = pWOF.GetXmlNodeListOutfeedCartID(xmlMLNodeInstance).Item(0)
            xmlListPhysicalCartID = pWOF.GetXmlNodeListPhysicalCartID(xmlMLNodeInstance).Item(0)
            If (Not xmlListOutfeedCartId Is Nothing) AndAlso (Not xmlListPhysicalCartID Is Nothing) AndAlso Not GetOutfeedOptimization(WOIter, MLNodeIx).Equals(MimeRia.Infrastructure.CutServices.OutfeedOptimization.None.ToString) Then
                ' The physical cart ID is the key's one-based position in the list. A key that
                ' is not in the list gets IndexOf -1, which gives 0.
                xmlListPhysicalCartID.InnerText = CStr(alSequencedCartsInWorkOrder.IndexOf(GetCartKey(pWOF.GetXmlNodeListJobID(xmlMLNodeInstance).Item(0).InnerText, pWOF.GetXmlNodeListOutfeedCartID(xmlMLNodeInstance).Item(0).InnerText)) + 1)
            End If
            ' This counts every node, including skipped ones. That keeps it equal to the
            ' node's zero-based material-list position used by GetOutfeedOptimization.
            MLNodeIx += 1
        Next

        'for later use
        Return Nothing
    End Function

    ''' <summary>
    ''' 
    ''' gets the outfeed cart id from the workorder based on the index of the product within the board
    ''' 
    ''' </summary>
    ''' <param name="WOIter">refernce to the workorder</param>
    ''' <param name="prodIx">index of product within a board</param>
    ''' <returns>cart id</returns>
    Private Function GetOutfeedCartID(ByRef WOIter As XPathNodeIterator, ByVal prodIx As Integer) As String
        Return pWOF.GetMLOutfeedCartID(pWOF.GetMaterialListDetailIteratorAtIndex(WOIter, prodIx))
    End Function

    ''' <summary>
    ''' 
    ''' gets the pieceFunction from the workorder based on the prodIx index of the product within the board
    ''' 
    ''' </summary>
    ''' <param name="WOIter">refernce to the workorder</param>
    ''' <param name="prodIx">index of product within a board</param>
    ''' <returns>piece function</returns>
    Private Function GetPieceFunction(ByRef WOIter As XPathNodeIterator, ByVal prodIx As Integer) As String
        Return pWOF.GetMLPieceFunction(pWOF.GetMaterialListDetailIteratorAtIndex(WOIter, prodIx))
    End Function

    ''' <summary>
    ''' 
    ''' gets the outfeed optimization from the workorder based on the prodIx index of the product within the board
    ''' 
    ''' </summary>
    ''' <param name="WOIter">refernce to the workorder</param>
    ''' <param name="prodIx">index of product within a board</param>
    ''' <returns>outfeed optimization</returns>
    Private Function GetOutfeedOptimization(ByRef WOIter As XPathNodeIterator, ByVal prodIx As Integer) As String
        Return pWOF.GetMLOutfeedOptimization(pWOF.GetMaterialListDetailIteratorAtIndex(WOIter, prodIx))
    End Function

    ''' <summary>
    ''' 
    ''' generates a concatination of job id and cart id as a string
    ''' 
    ''' </summary>
    ''' <param name="jobID">existing job id</param>
    ''' <param name="cartID">existing cart id</param>
    ''' <returns>string representation of these two</returns>
    Private Function GetCartKey(ByVal jobID As String, ByVal cartID As String) As String
        ' Cart keys are compared with Contains and IndexOf and sorted as plain strings. A null
        ' character, which XML text cannot contain, separates job and cart.
        Return jobID + Microsoft.VisualBasic.ControlChars.NullChar + cartID
    End Function

    ''' <summary>
    ''' adds an end of cart label if the correct conditions are met
    ''' </summary>
    ''' <param name="WOIter">reference to WorkOrder XPathNodeIterator object</param>
    Private Function AddEndOfCartLabel(ByRef WOIter As XPathNodeIterator, ByVal prodIx As Integer) As Boolean
        'create end of cart label if configured
        Dim printEndOfCartLabel As Boolean = CType(MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.PrintEndOfCartLabel.Name).Value, Boolean)
        ' The config value is read again on every call.
        If printEndOfCartLabel Then
            Dim xnMO As XmlNode
            Dim xnlMO As XmlNodeList
            Dim xnlML As XmlNodeList
            Dim xnMarkingOps As XmlNode
            Dim xmlNodeSvc As XmlNodeServices = XmlNodeServices.GetInstance()
            xnlML = GetMLNodeList(WOIter)
            xnlMO = pWOF.GetXmlNodeListMarkingOperations(xnlML(prodIx))
            xnMarkingOps = xmlNodeSvc.GetAddNode(xnlMO, xnlML(prodIx), "markingOperations", Nothing)
            ' A new cartingLabel is added on every call, so calling this twice for one piece
            ' gives two labels.
            xnMO = xmlNodeSvc.AddNode(xnMarkingOps, "cartingLabel", Nothing)
            ' The label text is EOCMark, left-justified at EOCLabelLocationMM millimetres.
            AddJustifiedLabel(xnMO, MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.EOCMark.Name).Value, CType(MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance.GetConfigValue(MimeRia.Infrastructure.Interface.Constants.Configs.EOCLabelLocationMM.Name).Value, Double), "left")
        End If
    End Function

End Class
