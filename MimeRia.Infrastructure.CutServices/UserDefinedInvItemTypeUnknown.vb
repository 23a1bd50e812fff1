''' <summary>
''' Fallback Product used when no user-defined type description is found in a SKU. It has
''' Int32.MaxValue quantity from UnlimitedProxy, zero length and unit size, and is not cuttable, at
''' the Default location. Unlike the joist preset, LengthUOM takes the inch unit's Description
''' rather than its Name.
''' </summary>
Public Class UserDefinedInvItemTypeUnknown
    Inherits Product

    Public Sub New()
        MyBase.IStockSource = StockType.UnlimitedProxy.ToString
        MyBase.ProductID = UserDefinedInvItemType.UserDefinedInvItemTypeUnknown.Description
        MyBase.ProductIDSource = "config"
        MyBase.ProductQty = Int32.MaxValue
        MyBase.DecimalLength = 0
        MyBase.UnitSize = 0
        MyBase.IsCuttable = False
        MyBase.LengthUOM = MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.inch.Description.ToString
        MyBase.Location = "Default"
    End Sub

    Public Shared Function GetInstance() As UserDefinedInvItemTypeUnknown
        Return New UserDefinedInvItemTypeUnknown
    End Function
End Class
