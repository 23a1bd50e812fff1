' Bundle definition built on a TreeView. LoadTree fills the tree and a bundle image from an
' untyped data model, and the Is*Node functions classify nodes as job, product or bundle.
' IterateTreeNodes walks nodes into a product Hashtable, which feeds the length and unit-size
' violation checks and SavePieces. Other members build a board list for a bundle and collect
' bundle data under a product node.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Public Interface IDefineBundlesAdaptor

    Function BoardListBuilder(ByVal bundle As BundleDataModel, ByVal height As Integer, ByVal width As Integer) As MasterCutPiecePattern
    Function IsJobNode(ByVal node As TreeNode) As Boolean
    Function IsProductNode(ByVal node As TreeNode) As Boolean
    Function IsBundleNode(ByVal node As TreeNode) As Boolean
    Sub LoadTree(ByVal DataModel As Object, _
                 ByRef bundleImage As System.Drawing.Image, _
                 ByRef pProductHT As Hashtable, _
                 ByRef tree As TreeView)
    ''' <summary>
    ''' LoadTree and IterateTreeNodes take the Hashtable ByRef and may replace it. The check and
    ''' save methods take it ByVal, but because Hashtable is a reference type they can still change
    ''' its contents.
    ''' </summary>
    Sub IterateTreeNodes(ByVal rootNode As TreeNode, ByRef pProductHT As Hashtable)
    Sub SavePieces(ByVal pProductHT As Hashtable)
    Function ViolatedLength(ByVal pProductHT As Hashtable) As Collection
    Function ViolatedUnitSize(ByVal pProductHT As Hashtable) As Collection
    Function getUnitSize(ByVal node As TreeNode) As Integer
    Function MakeBundleDataCollection(ByVal prodNode As TreeNode) As Collection
End Interface
