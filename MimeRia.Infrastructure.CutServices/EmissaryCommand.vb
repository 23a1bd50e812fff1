''' <summary>
''' Holds one record of location, stock and allocated quantities, length, product id and its type,
''' unit of measure and series as plain read/write properties, with no validation or cross-checking
''' between them. The private constructor means callers obtain objects only through GetInstance, and
''' the Serializable attribute lets the runtime serialize all eight private fields.
''' </summary>
<System.Serializable()> _
Public Class EmissaryCommand

	'Fields
	Private _location As String
    Private _stockQuantity As Integer
    Private _allocQuantity As Integer
	Private _length As Double
	Private _productID As String
	Private _productIDType As String
	Private _uom As String
	Private _series As String

	'Properties
	Public Property Location() As String
		Get
			Return _location
		End Get
		Set(ByVal Value As String)
			_location = Value
		End Set
	End Property
    Public Property StockQuantity() As Integer
        Get
            Return _stockQuantity
        End Get
        Set(ByVal Value As Integer)
            _stockQuantity = Value
        End Set
    End Property
    Public Property AllocQuantity() As Integer
        Get
            Return _allocQuantity
        End Get
        Set(ByVal Value As Integer)
            _allocQuantity = Value
        End Set
    End Property
	Public Property Length() As Double
		Get
			Return _length
		End Get
		Set(ByVal Value As Double)
			_length = Value
		End Set
	End Property
	Public Property productID() As String
		Get
			Return _productID
		End Get
		Set(ByVal Value As String)
			_productID = Value
		End Set
	End Property
	Public Property productIDType() As String
		Get
			Return _productIDType
		End Get
		Set(ByVal Value As String)
			_productIDType = Value
		End Set
	End Property
	Public Property UOM() As String
		Get
			Return _uom
		End Get
		Set(ByVal Value As String)
			_uom = Value
		End Set
	End Property
	Public Property Series() As String
		Get
			Return _series
		End Get
		Set(ByVal Value As String)
			_series = Value
		End Set
	End Property

	'Methods
    ''' <summary>
    ''' Privatized constructor for factory use
    ''' </summary>
    ''' <remarks></remarks>
	Private Sub New()

	End Sub
    ''' <summary>
    ''' Returns a new instance of this class
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
	Public Shared Function GetInstance() As EmissaryCommand
		' Each call builds a fresh object with every field at its default, meaning Nothing strings
		' and zero quantities and length, unlike the shared singletons elsewhere in this assembly.
		' The caller owns the instance and must set each property itself.
		Return New EmissaryCommand()
	End Function
End Class
