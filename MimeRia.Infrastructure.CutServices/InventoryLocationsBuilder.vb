' Returns rows of the shared inventory's Location table for a given filter kind. For the two
' cut-related kinds it excludes schedule locations, the configured prepulling outfeed and the
' first outfeed of the CutStation work station prototype, sorting by location. Any other kind
' returns every row in the table's default order.
Imports MimeRia.Infrastructure.Interface

Public Class InventoryLocationsBuilder
    Public Shared Shadows Function GetInstance() As InventoryLocationsBuilder
        Return New InventoryLocationsBuilder()
    End Function

    Private Sub New()

    End Sub

    Public Const LOCATION_SCHEDULE_FILTER As String = "*Schedule*"
    Private Const CUT_STATION As String = "CutStation"

    Public Function GetFilteredLocations(ByVal LocationsFilter As InventoryLocationType) As DataRow()
        Dim dtInventoryLocations As DataTable = Inventory.GetInstance().dsInventory.Tables(InventoryTables.Location)
        Dim filterCriteria As String
        Dim sortExpr As String

        ' Is compares references, so only the shared instances take this branch. A separately
        ' constructed InventoryLocationType with the same id falls to the else branch.
        If LocationsFilter Is InventoryLocationType.FilterInventoryLocationsCutWhatIf Or LocationsFilter Is InventoryLocationType.FilterInventoryLocationsManualCutPattern Then
            Dim configValueInstance As Infrastructure.Library.ConfigValueFacade = Infrastructure.Library.ConfigValueFacade.GetInstance()
            Dim blockingPanels As String = configValueInstance.GetConfigValue(Constants.Configs.BlockingPanelLocation.Name).Value
            Dim prepullingOutfeed As String = configValueInstance.GetConfigValue(Constants.Configs.PrepullingOutfeed.Name).Value
            Dim outfeedLocations As System.Collections.ArrayList = CType(ProtoManager.GetInstance().GetPrototype(ProtoTypes.WorkStation.ToString, CUT_STATION), IWorkStation).OutfeedLocations
            ' Indexing at 0 throws if the work station lists no outfeed locations.
            Dim cutoutLocation As String = CType(outfeedLocations(0), String)
            ' The config values are inserted unquoted into LIKE patterns, so wildcard characters
            ' in them act as patterns. "*Schedule*" drops any location containing Schedule.
            filterCriteria = String.Format("Location not like '{0}' and Location not like '{1}' and Location not like '{2}'", _
                    LOCATION_SCHEDULE_FILTER, prepullingOutfeed, cutoutLocation)

            sortExpr = "Location ASC"
        Else
            filterCriteria = String.Empty
            sortExpr = String.Empty
        End If

        ' With empty filter and sort strings, Select returns all rows.
        Return dtInventoryLocations.Select(filterCriteria, sortExpr)
    End Function
End Class
