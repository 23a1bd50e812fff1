' Data holder for one stock product. It records the product's identity (item ID, SKU, product ID
' and where that ID came from), its description, cut flags, quantity, length with a unit of
' measure, location and stock counts. IsModified is derived rather than stored: it is True
' whenever ProductQty differs from OriginalProductQty, so callers that track edits must set both
' quantities when loading. Clone copies every property into a new base Product. Subclasses such as
' UserDefinedInvItemTypeJoist preset these values in their constructors.
Imports System.Collections.Generic
Imports Sharp3D.Math.Core

Public Class Product
    Private _ProductItemID As Integer
    Private _productSKU As String
    ''' <summary>
    ''' Name of the stock that supplied this product; the user-defined presets set it to the
    ''' UnlimitedProxy StockType ID.
    ''' </summary>
    Private _IStockSource As String
    Private _productIDSource As String
    Private _productID As String
    Private _productDescription As String
    Private _isCuttable As Boolean
    Private _isBlocking As Boolean
    ''' <summary>
    ''' Current quantity, compared with _origProductQty by IsModified; the user-defined presets set
    ''' it to Int32.MaxValue.
    ''' </summary>
    Private _productQty As Integer
    Private _lengthUOM As String
    Private _lengthDescription As String
    ''' <summary>
    ''' Length as a number in LengthUOM units; ProductDecimalLengthComparer sorts on this value.
    ''' </summary>
    Private _decimalLength As Double
    Private _unitSize As Integer ' Only used by Inventory...will be passed by user for used in Cut list
    Private _location As String
    Private _InStock As Integer
    Private _Allocated As Integer
    ''' <summary>
    ''' Baseline quantity; Clone copies it along with _productQty, so a clone reports the same
    ''' IsModified as its source.
    ''' </summary>
    Private _origProductQty As Integer
    Private _IsModified As Boolean

#Region "Proprties"
    Public Property ProductItemID() As Integer
        Get
            Return _ProductItemID
        End Get
        Set(ByVal Value As Integer)
            _ProductItemID = Value
        End Set
    End Property
    
    Public Property ProductSKU() As String
        Get
            Return _productSKU
        End Get
        Set(ByVal Value As String)
            _productSKU = Value
        End Set
    End Property

    Public Property IStockSource() As String
        Get
            Return _IStockSource
        End Get
        Set(ByVal Value As String)
            _IStockSource = Value
        End Set
    End Property

    Public Property ProductIDSource() As String
        Get
            Return _productIDSource
        End Get
        Set(ByVal Value As String)
            _productIDSource = Value
        End Set
    End Property

    Public Property ProductID() As String
        Get
            Return _productID
        End Get
        Set(ByVal Value As String)
            _productID = Value
        End Set
    End Property

    Public Property ProductDescription() As String
        Get
            Return _productDescription
        End Get
        Set(ByVal Value As String)
            _productDescription = Value
        End Set
    End Property

    Public Property IsCuttable() As Boolean
        Get
            Return _isCuttable
        End Get
        Set(ByVal Value As Boolean)
            _isCuttable = Value
        End Set
    End Property
    Public Property IsBlocking() As Boolean
        Get
            Return _isBlocking
        End Get
        Set(ByVal Value As Boolean)
            _isBlocking = Value
        End Set
    End Property

    Public Property ProductQty() As Integer
        Get
            Return _productQty
        End Get
        Set(ByVal Value As Integer)
            _productQty = Value
        End Set
    End Property

    Public Property LengthUOM() As String
        Get
            Return _lengthUOM
        End Get
        Set(ByVal Value As String)
            _lengthUOM = Value
        End Set
    End Property

    Public Property LengthDescription() As String
        Get
            Return _lengthDescription
        End Get
        Set(ByVal Value As String)
            _lengthDescription = Value
        End Set
    End Property

    Public Property DecimalLength() As Double
        Get
            Return _decimalLength
        End Get
        Set(ByVal Value As Double)
            _decimalLength = Value
        End Set
    End Property

    Public Property UnitSize() As Integer
        Get
            Return _unitSize
        End Get
        Set(ByVal Value As Integer)
            _unitSize = Value
        End Set
    End Property
    
    Public Property Location() As String
        Get
            Return _location
        End Get
        Set(ByVal Value As String)
            _location = Value
        End Set
    End Property

    Public Property InStock() As Integer
        Get
            Return _InStock
        End Get
        Set(ByVal Value As Integer)
            _InStock = Value
        End Set
    End Property

    Public Property Allocated() As Integer
        Get
            Return _Allocated
        End Get
        Set(ByVal Value As Integer)
            _Allocated = Value
        End Set
    End Property

    Public Property OriginalProductQty() As Integer
        Get
            Return _origProductQty
        End Get
        Set(ByVal Value As Integer)
            _origProductQty = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: OriginalProductQty 10 and ProductQty 7 gives True; setting ProductQty back to 10
    ''' gives False, because there is no stored flag to reset.
    ''' </summary>
    Public ReadOnly Property IsModified() As Boolean
        Get
            Return _origProductQty <> _productQty
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Each call returns a new, independent instance with every field at its default.
    ''' </summary>
    Public Shared Function GetInstance() As Product
        Return New Product
    End Function

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The copy is made through GetInstance, so it is always a base Product, even when the source
    ''' is a subclass such as UserDefinedInvItemTypeJoist. Strings are shared, but they are
    ''' immutable, so editing the copy never changes the source.
    ''' </summary>
    Public Function Clone() As Product
        Dim prodcut As Product = Product.GetInstance()
        prodcut.Allocated = Allocated
        prodcut.DecimalLength = DecimalLength
        prodcut.InStock = InStock
        prodcut.IsBlocking = IsBlocking
        prodcut.IsCuttable = IsCuttable
        prodcut.IStockSource = IStockSource
        prodcut.LengthDescription = LengthDescription
        prodcut.LengthUOM = LengthUOM
        prodcut.Location = Location
        prodcut.OriginalProductQty = OriginalProductQty
        prodcut.ProductDescription = ProductDescription
        prodcut.ProductID = ProductID
        prodcut.ProductIDSource = ProductIDSource
        prodcut.ProductItemID = ProductItemID
        prodcut.ProductQty = ProductQty
        prodcut.ProductSKU = ProductSKU
        prodcut.UnitSize = UnitSize
        Return prodcut
    End Function

End Class
