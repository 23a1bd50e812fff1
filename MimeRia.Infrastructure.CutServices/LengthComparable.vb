' Wraps a length string so that it sorts by value. CompareTo parses both strings from
' foot-inch-sixteenths text to inches, converts each from inch to millimeter units, and compares
' the doubles. InventoryTableBase uses it as the type of its length column.
Option Explicit On
Option Strict On
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

Public Class LengthComparable
    Implements IComparable

    ''' <summary>
    ''' The raw text is kept as given, and ToString returns it unchanged.
    ''' </summary>
    Private _length As String

    Private Sub New(ByVal length As String)
        _length = length
    End Sub

    Public Shared Function GetInstance(ByVal length As String) As LengthComparable
        Return New LengthComparable(length)
    End Function

    Public Overrides Function ToString() As String

        Return _length
    End Function


    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim lenObj2 As LengthComparable
        ' A non-LengthComparable argument makes CType throw InvalidCastException. Nothing passes
        ' through and returns -1, so this instance orders before a null.
        lenObj2 = CType(obj, LengthComparable)
        If lenObj2 Is Nothing Then
            Return -1
        End If

        Dim sngVal1, sngVal2 As Double
        ' Both sides go through the same parse and the same inch-to-millimeter conversion, so
        ' their order matches the order of the parsed inch values. The trimmed text is passed as
        ' both parse arguments.
        sngVal1 = bribeLioSharedServices.UOM.UnitConversion.GetInstance.Convert(CDbl(bribeLioSharedServices.UOM.StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(Me.ToString.Trim, Me.ToString.Trim)), bribeLioSharedServices.UOM.UOM.inch.Description.ToString, bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString)
        sngVal2 = bribeLioSharedServices.UOM.UnitConversion.GetInstance.Convert(CDbl(bribeLioSharedServices.UOM.StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(lenObj2.ToString.Trim, lenObj2.ToString.Trim)), bribeLioSharedServices.UOM.UOM.inch.Description.ToString, bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString)

        Dim retVal As Integer = 0
        If sngVal1 < sngVal2 Then
            retVal = -1
        ElseIf sngVal1 > sngVal2 Then
            retVal = 1
        Else
            retVal = 0
        End If

        Return retVal
    End Function
End Class
