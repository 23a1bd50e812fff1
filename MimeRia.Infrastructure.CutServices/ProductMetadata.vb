' Wraps a Product together with job and sorting settings: job ID, outfeed optimization, sort
' order, cart, complex piece sorting and deferred pyramid. It can also hold a second
' ProductMetadata for extra data. Display renders selected fields as one comma-joined line. CopyTo
' and Clone duplicate the settings and give the copy its own Product through Product.Clone. CopyTo
' never touches HoldProductMetadata, so a Clone starts with that field as Nothing.
Imports System.Text

Public Class ProductMetadata
    Private _jobId As String
    Private _outfeedOptimization As String
    Private _sortOrder As String
    Private _cart As String
    Private _complexPieceSorting As Boolean
    ''' <summary>
    ''' Starts as a fresh Product so Display and CopyTo can run at once; if Product is set to
    ''' Nothing, both of them throw.
    ''' </summary>
    Private _product As Product = MimeRia.Infrastructure.CutServices.Product.GetInstance()
    Private _deferredPyramid As Boolean
    ' Used to hold extra metadat from DB
    Private _holdProductMetadata As ProductMetadata

#Region "Properties"
    Public Property JobID() As String
        Get
            Return _jobId

        End Get
        Set(ByVal Value As String)
            _jobId = Value

        End Set
    End Property

    Public Property OutfeedOptimization() As String
        Get
            Return _outfeedOptimization

        End Get
        Set(ByVal Value As String)
            _outfeedOptimization = Value

        End Set
    End Property

    Public Property SortOrder() As String
        Get
            Return _sortOrder

        End Get
        Set(ByVal Value As String)
            _sortOrder = Value

        End Set
    End Property

    Public Property DeferredPyramid() As Boolean
        Get
            Return _deferredPyramid
        End Get
        Set(ByVal Value As Boolean)
            _deferredPyramid = Value
        End Set
    End Property

    Public Property HoldProductMetadata() As ProductMetadata
        Get
            Return _holdProductMetadata

        End Get
        Set(ByVal Value As ProductMetadata)
            _holdProductMetadata = Value

        End Set
    End Property

    Public Property Cart() As String
        Get
            Return _cart
        End Get
        Set(ByVal Value As String)
            _cart = Value
        End Set
    End Property

    Public Property ComplexPieceSorting() As Boolean
        Get
            Return _complexPieceSorting
        End Get
        Set(ByVal Value As Boolean)
            _complexPieceSorting = Value
        End Set
    End Property

    Public Property Product() As Product
        Get
            Return _product
        End Get
        Set(ByVal Value As Product)
            _product = Value
        End Set
    End Property

#End Region

    Public Shared Function GetInstance() As ProductMetadata
        Return New ProductMetadata()
    End Function

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fields appear in this order: description, length, outfeed optimization, complex piece
    ''' sorting, cart and sort order. Example: description Joist, length 580, no optimization,
    ''' sorting False, cart A and sort order 1 give Joist,580,,False,A,1. Commas inside fields are
    ''' not escaped, and Nothing strings add nothing.
    ''' </summary>
    Public Function Display() As String
        Dim delimiter As String = ","
        Dim tmp As New StringBuilder
        tmp.Append(_product.ProductDescription)
        tmp.Append(delimiter)
        tmp.Append(_product.DecimalLength)
        tmp.Append(delimiter)
        tmp.Append(_outfeedOptimization)
        tmp.Append(delimiter)
        tmp.Append(_complexPieceSorting)
        tmp.Append(delimiter)
        tmp.Append(_cart)
        tmp.Append(delimiter)
        tmp.Append(_sortOrder)
        Return tmp.ToString
    End Function

    ' Copy self to input dest
    Public Function CopyTo(ByRef productMetadata As ProductMetadata) As ProductMetadata

        ' Writes into the caller's object and returns that same object; the ByRef parameter itself
        ' is never reassigned. A Nothing target throws on this first assignment.
        productMetadata.Cart = Cart
        productMetadata.JobID = JobID
        productMetadata.ComplexPieceSorting = ComplexPieceSorting
        productMetadata.OutfeedOptimization = OutfeedOptimization
        ' Cloning gives the target its own Product, so later quantity edits on one side never
        ' reach the other; a Nothing Product throws here.
        productMetadata.Product = Product.Clone
        productMetadata.SortOrder = SortOrder
        productMetadata.DeferredPyramid = DeferredPyramid
        Return productMetadata
    End Function

    Public Function Clone() As ProductMetadata
        ' Passing a fresh instance means the copy's HoldProductMetadata stays Nothing.
        Return CopyTo(ProductMetadata.GetInstance)
    End Function
End Class
