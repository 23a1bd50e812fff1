' Creates a bitmap from an untyped parameter passed ByRef and exposes a read-only Bitmap property.
Imports System.Drawing
Public Interface IGraphBitmap

    Function CreateBitmap(ByRef param As Object) As Bitmap
    ReadOnly Property Bitmap() As Bitmap

End Interface
