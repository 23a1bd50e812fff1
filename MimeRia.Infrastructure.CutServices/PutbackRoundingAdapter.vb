' Rounds an offcut length down to the largest gain length on record for the product that does not
' exceed it, when rounding is turned on in configuration. Each call queries the gain records for
' the product, converts each length from feet-inch-sixteenths text into the requested unit, and
' picks the best match. When rounding is off or no gain length fits, the input length comes back
' unchanged.
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.JalriTo
Imports System.Math
Imports System.Globalization

''' <summary>
''' Client code that rounds the length of the offcuts down to the nearest available POS gain length
''' </summary>
Public Class PutbackRoundingAdapter

#Region " Constructors "
    Private Sub New()
    End Sub
#End Region

#Region " Shared Factory "
    Public Shared Function GetInstance() As PutbackRoundingAdapter
        ' The single instance is held by a nested class and created when that class is first used.
        Return NestedInstance.INSTANCE
    End Function

    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As New PutbackRoundingAdapter()

        ''' <summary>
        ''' An explicit shared constructor keeps the nested instance from being created before the
        ''' nested class is first touched.
        ''' </summary>
        Shared Sub New()
        End Sub
    End Class
#End Region

#Region " Private Properties "
    Private ReadOnly Property PutbackRoundingEnabled() As Boolean
        Get
            ' The setting is re-read on every call and must convert to Boolean.
            Return CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.OffcutRoundingEnabled.Name).Value, Boolean)

        End Get
    End Property
#End Region

#Region " Public Methods "
    Public Function RoundedPutback(ByVal paramProductID As String, ByVal paramProductLength As Double, ByVal paramUOM As String) As Double
        If Not PutbackRoundingEnabled Then
            Return paramProductLength
        End If
        'gets the POS gain table corresponding to the supplied product
        Dim myNearestGainDecimalLengths() As DataRow = Me.GetPOSGainTable(paramProductID, paramUOM).Select("DecimalLength<=" & paramProductLength.ToString("R", CultureInfo.InvariantCulture) & " ", "DecimalLength DESC")
        If myNearestGainDecimalLengths.Length > 0 Then
            Return CType(myNearestGainDecimalLengths(0)("DecimalLength"), Double)
        Else
            Return paramProductLength
        End If

    End Function
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' Returns a datatable filled with POS gain information specific to the supplied product
    ''' </summary>
    ''' <param name="productID">product in mrp format</param>
    Private Function GetPOSGainTable(ByVal productID As String, ByVal paramUOM As String) As DataTable
        Dim columnProductID As New DataColumn("ProductID", Type.GetType("System.String"))
        Dim columnDecimalLength As New DataColumn("DecimalLength", Type.GetType("System.Double"))
        Dim myTable As New DataTable("POSGain")
        myTable.Columns.Add(columnProductID)
        myTable.Columns.Add(columnDecimalLength)

        ' The table is rebuilt from the database on every call, filtered to the given product ID.
        Dim myDataManager As New DataManager(Config.Dsn)
        myDataManager.QueryCriteria.Clear()
        myDataManager.QueryCriteria.And(JoinPath.GainReportXref.Columns.TJProductID, productID)
        Dim myGainAvailable As GainReportXrefCollection = myDataManager.GetGainReportXrefCollection

        For Each myGain As GainReportXref In myGainAvailable
            Dim myRow As DataRow = myTable.NewRow
            myRow(columnProductID.ColumnName) = myGain.TJProductID
            Dim myLiteralGain As String = StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(myGain.Length, UOM.feet.Name)
            Dim myGainInUOM As Double = UnitConversion.GetInstance.Convert(CType(myLiteralGain, Double), UOM.inch.Name, paramUOM)
            ' The absolute value is stored, so a negative converted length still compares as
            ' positive.
            myRow(columnDecimalLength.ColumnName) = Abs(myGainInUOM)
            myTable.Rows.Add(myRow)
        Next
        Return myTable
    End Function
#End Region

End Class
