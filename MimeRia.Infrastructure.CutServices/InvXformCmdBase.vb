' Stores and restores production-run inventory changes through InventoryMgr. Serialize flattens
' the InvXform entries of each ProdOrderXform into InventoryItem rows and hands them to
' InventoryMgr. Deserialize reads the rows back and regroups them by work order name into a
' ProdOrderXformCollection. Both record their key in Filename first, so Filename holds the key of
' the latest call. Subclasses decide in Execute whether to call Serialize, and GetSerialObject is
' the shared read path.
Option Strict Off
Option Explicit On 
Imports System
Imports System.Collections
Imports System.Xml
Imports System.Runtime.Serialization.Formatters.Soap
Imports MimeRia.Infrastructure.JalriTo
Imports MimeRia.Infrastructure.Library

Public MustInherit Class InvXformCmdBase
   Implements IInvXformCmd

   ''' <summary>
   ''' Set by BuildFilename to the key passed to Serialize or Deserialize, and Serialize also
   ''' returns it.
   ''' </summary>
   Public Filename As String
   Public Const FilenamePostpend As String = "_ProdRunUndo.soap.xml"

   Public MustOverride Function Execute(ByVal collection As ProdOrderXformCollection, ByVal prodRun As String) As Object _
    Implements IInvXformCmd.Execute

	''' <summary>
	''' Returns the stored collection for the key, or a new one from
	''' ProdOrderXformCollection.GetInstance if Deserialize yields Nothing. Callers pass the run
	''' number, an underscore and a phase name, for example 42_Schedule.
	''' </summary>
	Public Function GetSerialObject(ByVal prefix As String) As ProdOrderXformCollection Implements IInvXformCmd.GetSerialObject
		Dim o As ProdOrderXformCollection = Deserialize(prefix)
		If o Is Nothing Then
			o = ProdOrderXformCollection.GetInstance
		End If
		Return o
	End Function


	Protected Function Serialize(ByVal poxformCollection As ProdOrderXformCollection, ByVal prepend As String) As String
		Call BuildFilename(prepend)

		Dim itemList As New ArrayList
		Dim mgr As InventoryMgr
		Dim aProductRunID As Integer = -1

		' Every InvXform becomes one row that carries its parent's run, product and work order, so
		' a work order with three changes yields three rows sharing those values.
		For Each pox As ProdOrderXform In poxformCollection.Collection
			For Each invx As InvXform In pox.InventoryChanges

				''//skeleton object to serialize
				Dim item As New InventoryItem

				item.ProductionrunID = pox.ProductionRun
				item.ProductID = pox.ProductID
				' The InventoryMgr below is constructed with the run of the last row written, and
				' with no rows this stays -1.
				aProductRunID = item.ProductionrunID
				item.WorkOrderName = pox.WorkOrder
				item.DestLocaiton = invx.DestLocation
				item.SourceLocaiton = invx.SourceLocation
				' Length is a Double in InvXform and a Decimal in the row, and Deserialize
				' converts it back with CDbl.
				item.Len = CDec(invx.Length)
				item.Qty = invx.Quantity
				item.UOM = invx.UOM

				itemList.Add(item)
			Next
		Next

		''//Create InventoryMgr
		mgr = New InventoryMgr(aProductRunID, BlockingPanelOptionUtil.GetConnectionString)

		mgr.PopulateInventoryItems(itemList)

		Return Filename
	End Function


	Protected Function Deserialize(ByVal prepend As String) As ProdOrderXformCollection
		Call BuildFilename(prepend)

		Dim xformCollection As ProdOrderXformCollection = ProdOrderXformCollection.GetInstance
		Dim mgr As InventoryMgr
		Dim orderXform As ProdOrderXform
		Dim xform As InvXform
		Dim item As InventoryItem
		Dim InventoryChanges As ArrayList
		Dim itemsList() As InventoryItem = Nothing
		Dim workOrderNames As Hashtable = New Hashtable()
		Dim workOrders As Hashtable = New Hashtable()
		Dim aProductID As Int32 = -1

		''//Find _11318
		Dim ix As Integer = -2
		' The text before the first underscore is parsed as the InventoryMgr key, so 42_Schedule
		' gives 42. A key without an underscore makes IndexOf return -1, and Substring then
		' throws.
		ix = prepend.IndexOf("_")

		''/Get the productID from the substring of the prepended string.
           aProductID = CInt(prepend.Substring(0, ix))

           ''//Create InventoryMgr
           mgr = New InventoryMgr(aProductID, BlockingPanelOptionUtil.GetConnectionString)

           ''/Get a list of InventoryItems that have been serialized.
           itemsList = mgr.GetInventoryItems()
           orderXform = Nothing
           ''/Loop through each inventoryItem and fill the prodOrderXform class
           For Each item In itemsList
               InventoryChanges = Nothing
               ' The first row of each work order name creates its ProdOrderXform and change list.
               ' Rows for A, A, B give two entries, A with two changes and B with one, in
               ' first-seen order.
               If Not (workOrderNames.Contains(item.WorkOrderName)) Then
                   InventoryChanges = New ArrayList
                   orderXform = ProdOrderXform.GetInstance

                   orderXform.ProductID = item.ProductID
                   orderXform.ProductionRun = CStr(item.ProductionrunID)
                   orderXform.WorkOrder = item.WorkOrderName

                   workOrderNames.Add(item.WorkOrderName, InventoryChanges)
                   workOrders.Add(item.WorkOrderName, orderXform)
                   xformCollection.AddRecipeResult(orderXform)
                   xformCollection.SourceInventory = "Inventory"
                   xformCollection.DestInventory = "Inventory"
               End If
               ''/When a workOrderName is repeated as is often the case for reallocations
               ''/Add the serialized invXform to an arrayList and re-set the inventoryChanges
               ''/property of the prodOrderXform
               orderXform = CType(workOrders.Item(item.WorkOrderName), ProdOrderXform)
               InventoryChanges = CType(workOrderNames.Item(item.WorkOrderName), ArrayList)
               xform = InvXform.GetInstance
               xform.DestLocation = item.DestLocaiton
               xform.SourceLocation = item.SourceLocaiton
               xform.Quantity = item.Qty
               xform.Length = CDbl(item.Len)
               xform.UOM = item.UOM
               InventoryChanges.Add(xform)
               orderXform.InventoryChanges = InventoryChanges
           Next

           Return xformCollection

       End Function

       Private Function BuildFilename(ByVal prepend As String) As String
           Me.Filename = prepend
           Return Me.Filename
       End Function


   End Class
