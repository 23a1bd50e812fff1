' Shows recipe cut-pattern results beside a dockable, auto-hiding flyout of remaining inventory,
' and turns mouse activity on the inventory grid and the cut-pattern control into interface events
' for the presenter supplied by DefaultPresenter. A drag starts with a left click on a usable grid
' row, which sets _inventoryDragUnderway. Later grid moves and the release report the pointer in
' the cut-pattern control's client coordinates, and the release clears the flag. The resize
' handler lays out the cut-pattern control, three direction legends and the stats strip from fixed
' pixel constants, and the hit-test helpers use those same sizes. The Load handler must build the
' docking manager before the flyout panel is added or any method hides it.
Imports System.ComponentModel
Imports System.Drawing.SystemIcons
Imports OptiFabMCP.DlgBoxOptiFab
Imports OptiFabMCP.OptiFab_Cut_Pattern
Imports OptiFabMCP.OptiFab_Fabric
Imports OptifabCutPattern
Imports BELLENO.CM.Infrastructure.Forms
Imports Sharp3D.Math.Core
Imports MimeRia.Infrastructure.ReportServices
Imports System.Data.SqlClient
Imports BELLENO.GlobalExceptionHandler


Partial Public Class FrmRecipeResultsScenario
    Inherits FrmRecipeResultsBase
    Implements RenvoRaPatternForm

    ''' <summary>
    ''' Fixed pixel sizes used by the resize handler and by mouseOverAvailableInventoryArea, so
    ''' changing one moves both the layout and the drop strip beside the cut pattern.
    ''' </summary>
    Private Const inventoryFlyoutCtrlWidth As Integer = 33
    Private Const legendWidth As Integer = 32
    Const _inventoryFlyoutTitle As String = "Remaining Inventory"

    Private Const legendHeight As Integer = 16

    ''' <summary>
    ''' True between a valid left press on the inventory grid and the next release on it; grid mouse
    ''' moves raise drag events only while it is set.
    ''' </summary>
    Private _inventoryDragUnderway As Boolean = False

    ''' <summary>
    ''' Created in the Load handler and used to show and hide the inventory flyout; it is Nothing
    ''' until Load runs.
    ''' </summary>
    <CLSCompliant(False)> Protected WithEvents pDockingManager As Crownwood.Magic.Docking.DockingManager

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Event Handlers"

    ''' <summary>
    ''' Raised toward the presenter; every point argument is in the cut-pattern control's client
    ''' coordinates.
    ''' </summary>
    Public Event CutPatternMouseIsDown(ByVal point As System.Drawing.Point) Implements RenvoRaPatternForm.CutPatternMouseIsDown
    Public Event CutPatternMouseIsUp(ByVal point As System.Drawing.Point) Implements RenvoRaPatternForm.CutPatternMouseIsUp
    Public Event CutPatternMouseIsMoving(ByVal point As System.Drawing.Point, ByVal dragging As Boolean) Implements RenvoRaPatternForm.CutPatternMouseIsMoving
    Public Event InventoryLengthSelected(ByVal point As System.Drawing.Point, ByRef invnetoryData As Product) Implements RenvoRaPatternForm.InventoryLengthSelected
    Public Event InventoryOverMasterCutPattern(ByVal point As System.Drawing.Point) Implements RenvoRaPatternForm.InventoryOverMasterCutPattern
    Public Event InventoryDropped(ByVal point As System.Drawing.Point) Implements RenvoRaPatternForm.InventoryDropped
    Public Event DropInAvailableInventoryArea() Implements RenvoRaPatternForm.DropInAvailableInventoryArea
    Public Event InsideAvailableInventoryArea(ByVal point As System.Drawing.Point, ByVal dragging As Boolean) Implements RenvoRaPatternForm.InsideAvailableInventoryArea
    Public Event NewScenario() Implements RenvoRaPatternForm.NewScenario
    Public Event MasterCutPatternDetail() Implements RenvoRaPatternForm.MasterCutPatternDetail
    Public Event EnforceSortOrder(ByVal enforce As Boolean) Implements RenvoRaPatternForm.EnforceSortOrder

#End Region

#Region " Properties Overridden"

    ''' <summary>
    ''' Binds the form to the shared manipulation presenter instance through the base class helper.
    ''' </summary>
    Public Overrides Function DefaultPresenter() As IMVPPresenter
        Return initDefaultPresenter(RecipeResultsManipulationPresenter.GetInstance)
    End Function
#End Region

    Public Overloads Overrides Sub Show()
        With Me.UserCtrlRecipeResultsStats
            ' A call from another thread is marshalled onto the UI thread and then returns, so the
            ' base Show and the table style build run once, on the UI thread.
            If .InvokeRequired Then
                .Invoke(New MethodInvoker(AddressOf Show))
                Exit Sub
            Else
                MyBase.Show()
            End If
        End With

        'Build custom data table style
        BuildCustomDataTableStyle()
    End Sub

    ''' <summary>
    ''' Dev 2579 When user makes changes to the cut pattern that effect inventory 
    ''' the tableView is filtered to find products equal to inventory lengths and 
    ''' decremented by the number counted in the cut pattern. This table view ds cleared
    ''' when revert or accepted.
    ''' </summary>
    Public Sub UpdateInventoryData(ByVal prodCounts As ArrayList) Implements RenvoRaPatternForm.UpdateInventoryData
        Dim dv As DataView = CType(dgInventoryAtAllSelectedLocations.DataSource, DataView)
        Dim drv As DataRowView
        If Not dv Is Nothing Then
            ' reset inventory back to original values then apply filters 
            For Each drv In dv
                drv("quantityCalculated") = drv("quantity")
            Next
            If Not prodCounts Is Nothing Then
                ' Each entry is an array holding a Product at index 0 and a used count at index 1;
                ' rows with the same location and decimal length get quantity minus count, e.g.
                ' quantity 10 and count 3 give 7.
                For Each key As Array In prodCounts
                    ' Single quotes in the location are doubled so the RowFilter expression stays
                    ' valid, and the length uses the invariant culture so the filter always sees a
                    ' dot as the decimal separator.
                    dv.RowFilter = "location = '" & Replace(CType(key(0), Product).Location, "'", "''") & "' and decimallength = " & CType(key(0), Product).DecimalLength.ToString(System.Globalization.CultureInfo.InvariantCulture)
                    For Each drv In dv
                        drv("quantityCalculated") = drv("quantity") - key(1)
                    Next
                Next
            End If
            ' Clearing the filter shows all rows again, and AcceptChanges commits the edited
            ' values so the rows are no longer marked as modified.
            dv.RowFilter = String.Empty
            dv.Table.AcceptChanges()
        End If
        dgInventoryAtAllSelectedLocations.Refresh()

    End Sub

    Public Sub SetCutPatternToolTip(ByVal message As String) Implements RenvoRaPatternForm.SetCutPatternToolTip
        Me.ToolTip.SetToolTip(Me.UserCtrlRecipeResultsCutPatterns, message)
    End Sub

    Public Sub RemoveToolTip() Implements RenvoRaPatternForm.RemoveToolTip
        Me.ToolTip.RemoveAll()
    End Sub

    Public Sub CursorSetToNo() Implements RenvoRaPatternForm.CursorSetToNo
        Cursor = Cursors.No
    End Sub

    Public Sub PopulateInventoryData(ByVal productsAtSelectedLocations As Collection) Implements RenvoRaPatternForm.PopulateInventoryData
        CutPatternInventoryDataGrids.GetInstance.PopulateDatagrid(dgInventoryAtAllSelectedLocations, productsAtSelectedLocations, dgInventoryAtAllSelectedLocations)
    End Sub

#Region " Methods"

    ''' <summary>
    ''' Applies the available-inventory column style to the grid; any exception is swallowed, which
    ''' leaves the grid with its current style.
    ''' </summary>
    Private Sub BuildCustomDataTableStyle()
        Try
            Dim mgr As New CustomDataTableStyleFactory
            mgr.Build(CUSTOM_DATA_TABLE_STYLE.AvailableInventory, dgInventoryAtAllSelectedLocations)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Example for a 1000 px wide form: the cut pattern sits at (32,16) and is 1000 - 64 - 33 = 903
    ''' px wide, the right legend starts at x = 935, and the top legend is 935 - 32 - 40 = 863 px
    ''' wide.
    ''' </summary>
    Protected Overrides Sub resizer(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.UserCtrlRecipeResultsCutPatterns.Location = New Point(legendWidth, legendHeight)
        Me.UserCtrlRecipeResultsCutPatterns.Width = Me.Width - 2 * legendWidth - inventoryFlyoutCtrlWidth
        Me.UserCtrlRecipeResultsCutPatterns.Height = Me.UserCtrlRecipeResultsStats.Location.Y - Me.UserCtrlRecipeResultsCutPatterns.Location.Y - legendHeight
        If Not UserCtrlBoardsCutDirectionLegendLeft Is Nothing Then
            UserCtrlBoardsCutDirectionLegendLeft.Location = New Point(0, legendHeight)
            Me.UserCtrlBoardsCutDirectionLegendLeft.Width = legendWidth
            Me.UserCtrlBoardsCutDirectionLegendLeft.Height = UserCtrlRecipeResultsCutPatterns.Height - legendHeight
        End If
        If Not UserCtrlBoardsCutDirectionLegendRight Is Nothing Then
            UserCtrlBoardsCutDirectionLegendRight.Location = New Point(UserCtrlRecipeResultsCutPatterns.Location.X + UserCtrlRecipeResultsCutPatterns.Width, legendHeight)
            Me.UserCtrlBoardsCutDirectionLegendRight.Width = legendWidth
            Me.UserCtrlBoardsCutDirectionLegendRight.Height = UserCtrlRecipeResultsCutPatterns.Height - legendHeight
        End If
        If Not UserCtrlBoardsCutDirectionLegendTop Is Nothing Then
            ' The top legend copies the column layout from the cut-pattern renderer so its labels
            ' line up, and only does so after that renderer has been assigned.
            If UserCtrlRecipeResultsCutPatterns.IRenderer IsNot Nothing Then
                CType(UserCtrlBoardsCutDirectionLegendTop.IRenderer, BoardsCutDirectionLegendTopRenderer).Columns = CType(UserCtrlRecipeResultsCutPatterns.IRenderer, RecipeResultsManipulationRenderer).Columns
            End If
            UserCtrlBoardsCutDirectionLegendTop.Location = New Point(legendWidth, 0)
            UserCtrlBoardsCutDirectionLegendTop.Width = UserCtrlBoardsCutDirectionLegendRight.Location.X - legendWidth - 40
            UserCtrlBoardsCutDirectionLegendTop.Height = legendHeight
            UserCtrlBoardsCutDirectionLegendTop.Invalidate()
        End If
        UserCtrlRecipeResultsStats.Width = Me.Width - inventoryFlyoutCtrlWidth
    End Sub

    Private Sub FrmRecipeResultsScenario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Invoke runs the constructor call before returning, so pDockingManager exists before
        ' Contents.Add below.
        Invoke(New MethodInvoker(AddressOf InstantiateDockingManager))

        Dim objContent As Crownwood.Magic.Docking.Content
        ' The inventory panel becomes docking content on the right, with its close and hide
        ' buttons turned off so the user can't remove it, and all contents are then hidden so the
        ' flyout starts collapsed.
        objContent = pDockingManager.Contents.Add(pnlInventory, _inventoryFlyoutTitle)
        objContent.CloseButton = False
        objContent.HideButton = False


        objContent.DisplaySize = New Size(pnlInventory.Width, pnlInventory.Height)
        objContent.AutoHideSize = New Size(pnlInventory.Width, pnlInventory.Height)

        pDockingManager.AddContentWithState(objContent, Crownwood.Magic.Docking.State.DockRight)
        pDockingManager.HideAllWindowContents()

        ' The legend renderers are set here, after the controls exist; the resize handler reads
        ' the cut-pattern renderer only when it is not Nothing.
        Me.UserCtrlBoardsCutDirectionLegendLeft.IRenderer = BoardsCutDirectionLegendLeftRenderer.GetInstance
        Me.UserCtrlBoardsCutDirectionLegendRight.IRenderer = BoardsCutDirectionLegendRightRenderer.GetInstance
        Me.UserCtrlBoardsCutDirectionLegendTop.IRenderer = BoardsCutDirectionLegendTopRenderer.GetInstance
    End Sub

    Private Sub InstantiateDockingManager()
        pDockingManager = New Crownwood.Magic.Docking.DockingManager(CType(Me, ContainerControl), Crownwood.Magic.Common.VisualStyle.IDE)
    End Sub

    Private Sub CloseInventoryFlyout()
        pDockingManager.HideAllWindowContents()
    End Sub

    Private Sub dgInventoryAtAllSelectedLocationsMouseIsDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgInventoryAtAllSelectedLocations.MouseDown
        Dim ht As DataGrid.HitTestInfo
        ht = dgInventoryAtAllSelectedLocations.HitTest(e.X, e.Y)
        ' Only a left press on a cell or row header can start a drag; a row whose remaining
        ' quantity or decimal length is zero or below shows the No cursor and starts nothing.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If ht.Type = DataGrid.HitTestType.Cell Or _
               ht.Type = DataGrid.HitTestType.RowHeader Then
                If dgInventoryAtAllSelectedLocations(ht.Row, MCPAvailableInventoryColumnsSYREVAN.colRemaining.Key) <= 0 Or _
                    dgInventoryAtAllSelectedLocations(ht.Row, MCPAvailableInventoryColumnsSYREVAN.colDecimalLength.Key) <= 0 Then
                    Cursor = System.Windows.Forms.Cursors.No
                Else
                    ' The flyout is hidden so the cut pattern is visible during the drag, and the
                    ' selected row's Product goes out with the current pointer position.
                    pDockingManager.HideAllWindowContents()
                    _inventoryDragUnderway = True
                    RaiseEvent InventoryLengthSelected(userCtrlRecipeResultsCutPatternsMousePoint(), ConstructInventoryDataObj(ht.Row))
                End If
            End If
        End If
    End Sub

    Private Sub dgInventoryAtAllSelectedLocationsMouseIsUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgInventoryAtAllSelectedLocations.MouseUp
        ' Runs on every release over the grid, whether or not a drag began, so InventoryDropped
        ' handlers must allow for that case.
        Cursor = System.Windows.Forms.Cursors.Default
        _inventoryDragUnderway = False
        RaiseEvent InventoryDropped(userCtrlRecipeResultsCutPatternsMousePoint())
    End Sub

    Private Sub dgInventoryAtAllSelectedLocations_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgInventoryAtAllSelectedLocations.MouseMove
        Dim pt As Point = userCtrlRecipeResultsCutPatternsMousePoint()
        ' While dragging, a point within 20 px of the cut-pattern control counts as over the
        ' master cut pattern; any other point is passed on as an ordinary cut-pattern move with
        ' dragging set to True.
        If _inventoryDragUnderway AndAlso mouseOverInsertDroppedArea(pt) Then

            RaiseEvent InventoryOverMasterCutPattern(pt)

        ElseIf _inventoryDragUnderway Then
            RaiseEvent CutPatternMouseIsMoving(pt, _inventoryDragUnderway)
        End If
    End Sub

    ''' <summary>
    ''' True inside the strip just right of the cut pattern, from x = control width up to width + 2
    ''' * 32 + 35 (e.g. 903 to 1001 for a 903 px control), for the control's full height.
    ''' </summary>
    Private Function mouseOverAvailableInventoryArea(ByVal pt As System.Drawing.Point) As Boolean
        If pt.X < Me.UserCtrlRecipeResultsCutPatterns.Size.Width OrElse _
            pt.X >= Me.UserCtrlRecipeResultsCutPatterns.Size.Width + 2 * legendWidth + 35 OrElse _
            pt.Y < 0 OrElse _
            pt.Y >= Me.UserCtrlRecipeResultsCutPatterns.Height Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' True for a point inside the cut-pattern control extended by a 20 px margin on every side,
    ''' e.g. x from -20 up to width + 19.
    ''' </summary>
    Private Function mouseOverInsertDroppedArea(ByVal pt As System.Drawing.Point) As Boolean
        If pt.X < 0 - 20 OrElse _
            pt.X >= Me.UserCtrlRecipeResultsCutPatterns.Size.Width + 20 OrElse _
            pt.Y < 0 - 20 OrElse _
            pt.Y >= Me.UserCtrlRecipeResultsCutPatterns.Height + 20 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Uses the current screen cursor position, not the event arguments, so events from the grid
    ''' and from the cut pattern share one coordinate space.
    ''' </summary>
    Private Function userCtrlRecipeResultsCutPatternsMousePoint() As Point
        Return New Point(Me.UserCtrlRecipeResultsCutPatterns.PointToClient(Control.MousePosition).X, Me.UserCtrlRecipeResultsCutPatterns.PointToClient(Control.MousePosition).Y)
    End Function

    Private Function ConstructInventoryDataObj(ByVal row As Integer) As Product
        ' The row's Product object is read from its grid column and passed on with
        ' InventoryLengthSelected.
        Return CType(dgInventoryAtAllSelectedLocations(row, MCPAvailableInventoryColumnsSYREVAN.colProductObj.key), Product)
    End Function

    ''' <summary>
    ''' Hides the form rather than closing it, so it can be shown again with the same state.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub cutPatternCtrl_MouseIsDown(ByVal point As Point) Handles UserCtrlRecipeResultsCutPatterns.MouseIsDown
        RaiseEvent CutPatternMouseIsDown(point)
    End Sub

    ''' <summary>
    ''' Collapses the inventory flyout as soon as the pointer enters the cut-pattern or stats
    ''' control.
    ''' </summary>
    Private Sub inventoryDockingCtrl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserCtrlRecipeResultsCutPatterns.MouseEnter, UserCtrlRecipeResultsStats.MouseEnter
        Invoke(New MethodInvoker(AddressOf CloseInventoryFlyout))
    End Sub

    Private Sub cutPatternCtrl_MouseIsMoving(ByVal point As Point, ByVal dragging As System.Boolean) Handles UserCtrlRecipeResultsCutPatterns.MouseIsMoving
        ' A move over the inventory strip is reported on its own; elsewhere the cursor goes back
        ' to default and the move is passed through unchanged.
        If mouseOverAvailableInventoryArea(New Point(point.X, point.Y)) Then
            RaiseEvent InsideAvailableInventoryArea(point, dragging)
        Else
            If Not System.Windows.Forms.Cursor.Current Is Cursors.Default Then
                Cursor = Cursors.Default
            End If
            RaiseEvent CutPatternMouseIsMoving(point, dragging)
        End If
    End Sub

    Private Sub cutPatternCtrl_MouseIsUp(ByVal point As Point) Handles UserCtrlRecipeResultsCutPatterns.MouseIsUp
        ' A release over the inventory strip counts as dropping back into inventory and carries no
        ' point; any other release is passed through with its point.
        If mouseOverAvailableInventoryArea(New Point(point.X, point.Y)) Then
            Cursor = Cursors.Default
            RaiseEvent DropInAvailableInventoryArea()
        Else
            RaiseEvent CutPatternMouseIsUp(point)
        End If
    End Sub

    Private Sub btnNewScenario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNewScenario.Click
        RaiseEvent NewScenario()
    End Sub

    Private Sub btnMasterCutPatternDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasterCutPatternDetail.Click
        RaiseEvent MasterCutPatternDetail()
    End Sub

    Private Sub chBxEnforceSortOrder(ByVal sender As Object, ByVal e As System.EventArgs) Handles chBxEnforceSort.CheckedChanged
        ' Sends the checkbox's new state so the presenter can turn sort-order enforcement on or
        ' off.
        RaiseEvent EnforceSortOrder(chBxEnforceSort.Checked)
    End Sub

#End Region

End Class
