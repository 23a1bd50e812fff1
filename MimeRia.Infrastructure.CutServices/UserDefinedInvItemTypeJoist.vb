''' <summary>
''' Product preset for the TJI user-defined item. It comes from the UnlimitedProxy stock with
''' quantity Int32.MaxValue, length 580 in the inch unit, unit size 35, cuttable, at the Default
''' location. UserDefinedInvItemFactory creates it by reflection, so this class name must match the
''' type's ID.
''' </summary>
Public Class UserDefinedInvItemTypeJoist
    Inherits Product

    Public Sub New()
        MyBase.IStockSource = StockType.UnlimitedProxy.ToString
        MyBase.ProductID = UserDefinedInvItemType.UserDefinedInvItemTypeJoist.Description
        MyBase.ProductIDSource = "config"
        MyBase.ProductQty = Int32.MaxValue
        MyBase.DecimalLength = 580
        MyBase.UnitSize = 35
        MyBase.IsCuttable = True
        MyBase.LengthUOM = MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.inch.Name
        MyBase.Location = "Default"
    End Sub

    Public Shared Function GetInstance() As UserDefinedInvItemTypeJoist
        Return New UserDefinedInvItemTypeJoist
    End Function
End Class
