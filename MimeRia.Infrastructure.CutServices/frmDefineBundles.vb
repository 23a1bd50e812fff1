' Serves as a view that turns button clicks, mouse activity on two bundle user controls and
' Ctrl/Shift key changes into public events, leaving all bundle logic to whatever subscribes. Two
' string flags record whether Ctrl and Shift are held. Six key handlers share those flags, and the
' flags decide which mouse events from the define-bundle control are passed on. Expanding or
' collapsing the tree invalidates it, its Invalidated handler refreshes the whole form, and each
' paint then draws icons over the tree's visible rows. Render asks both user controls to redraw.
Imports MimeRia.Infrastructure.Library
Imports System.Windows.Forms

Public Class frmDefineBundles
    Inherits MVPViewBase

    Public Event AutoSortClicked()
    Public Event ScoreBundlesClicked()
    Public Event SquareBundleClicked()
    Public Event FormLoad()
    Public Event DefineBundleMouseIsDown(ByVal point As System.Drawing.Point)
    Public Event DefineBundleMouseIsUp(ByVal point As System.Drawing.Point)
    Public Event DefineBundleMouseIsMoving(ByVal point As System.Drawing.Point, ByVal dragging As Boolean)

    Public Event DisplayBundleMouseIsDown(ByVal point As System.Drawing.Point)
    Public Event DisplayBundleMouseIsUp(ByVal point As System.Drawing.Point)
    Public Event DisplayBundleMouseIsMoving(ByVal point As System.Drawing.Point, ByVal dragging As Boolean)
    Public Event CntlLostFocus()
    ''' <summary>
    ''' Raised on both press and release and carries no value, so a subscriber learns only that the
    ''' Ctrl state changed; ShiftKeyToggle below works the same way for Shift.
    ''' </summary>
    Public Event ControlKeyToggle()
    Public Event ShiftKeyToggle()
    Public Event Save()

    ''' <summary>
    ''' Holds KEY_UP or KEY_DOWN and is shared by every key handler, so each real change raises one
    ''' toggle. For example, Ctrl pressed in the tree with three auto-repeated KeyDowns, then
    ''' released in the define-bundle control, raises ControlKeyToggle exactly twice.
    ''' </summary>
    Private shiftKeyStatus As String = KEY_UP
    Private cntrlKeyStatus As String = KEY_UP
    Private Const KEY_UP As String = "UP"
    Private Const KEY_DOWN As String = "DOWN"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The base paint runs first so the icons land on top; this runs on every form paint, including
    ''' the Refresh forced by the tree's Invalidated handler.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

        ' it appears that the first time thru the program the catch is to allow the
        ' treeview to have its images refreshed even when expanded
        AddImagesToTree()

    End Sub

    ''' <summary>
    ''' Draws icons straight onto the tree's surface, one row every 16 pixels from the top: image 0
    ''' for the root at x 22, image 1 for each product at x 41, and image 2 for each bundle at x 60.
    ''' It descends only into expanded nodes. The tree needs at least one root node and an image
    ''' list of at least three images, or the indexing throws.
    ''' </summary>
    Protected Sub AddImagesToTree()

        Dim currentNode As TreeNode = tvJobProductBundle.Nodes.Item(0)
        ' The control does not keep drawing done through CreateGraphics, so the icons last only
        ' until the tree repaints, which is why they are redrawn on each form paint.
        Dim graphicsObj As Graphics = tvJobProductBundle.CreateGraphics()
        ' Example: root expanded with two products, the first expanded with three bundles, gives y
        ' 0 for the root, 16 for product one, 32, 48 and 64 for its bundles, and 80 for product
        ' two. Scroll position is not taken into account.
        Dim offset As Integer = 0
        drawImage(graphicsObj, tvJobProductBundle.ImageList.Images.Item(0), 22, offset)
        offset += 16
        If currentNode.IsExpanded = True Then

            For Each productNode As TreeNode In currentNode.Nodes
                drawImage(graphicsObj, tvJobProductBundle.ImageList.Images.Item(1), 41, offset)
                offset += 16
                If productNode.IsExpanded = True Then

                    For Each bundleNode As TreeNode In productNode.Nodes
                        drawImage(graphicsObj, tvJobProductBundle.ImageList.Images.Item(2), 60, offset)
                        offset += 16
                    Next

                End If
            Next

        End If
        graphicsObj.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the image at its natural size, with its top-left corner at (x, y) in the tree's client
    ''' coordinates.
    ''' </summary>
    Protected Sub drawImage(ByRef g As Graphics, ByRef i As Image, ByVal x As Integer, ByVal y As Integer)

        g.DrawImage(i, New Point(x, y))

    End Sub

    Public Sub AutoSortButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoSort.Click

        RaiseEvent AutoSortClicked()

    End Sub

#Region "drag the vsbar on the define bundles - deactivate other controls and processes"
    ''' <summary>
    ''' The control's OtherMouseDown is reported to subscribers the same way as a focus loss,
    ''' through CntlLostFocus.
    ''' </summary>
    Private Sub otherButtonPush() Handles UserCtrlDefineBundle.OtherMouseDown

        RaiseEvent CntlLostFocus()

    End Sub
#End Region

#Region "defineBundlesCntl_LostFocus"
    Private Sub defineBundlesCntl_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserCtrlDefineBundle.LostFocus

        RaiseEvent CntlLostFocus()

    End Sub
#End Region

    ''' <summary>
    ''' Invalidate raises the tree's Invalidated event, whose handler below refreshes the form so
    ''' the icons are redrawn for the new row layout.
    ''' </summary>
    Private Sub tvJobProductBundle_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvJobProductBundle.AfterCollapse

        ' on a collapse - close and refresh all the nodes in the tree
        tvJobProductBundle.Invalidate()

    End Sub

    Private Sub tvJobProductBundle_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvJobProductBundle.AfterExpand

        ' on a expand - close and refresh all the nodes in the tree
        tvJobProductBundle.Invalidate()

    End Sub

    ''' <summary>
    ''' Refresh repaints the form and its children straight away, running OnPaint and so
    ''' AddImagesToTree.
    ''' </summary>
    Private Sub tvJobProductBundle_DrawImages(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles tvJobProductBundle.Invalidated

        ' Mono's Refresh invalidates the tree again and so raises this event once more.
        If refreshing Then Return
        refreshing = True
        Me.Refresh()
        refreshing = False

    End Sub
    ''' <summary>
    ''' True only while the Invalidated handler is inside Me.Refresh, so the nested Invalidated
    ''' returns at once instead of recursing.
    ''' </summary>
    Private refreshing As Boolean

    ''' <summary>
    ''' Subscribers get FormLoad only after the form's Load event, so they can fill the controls
    ''' then.
    ''' </summary>
    Private Sub frmDefineBundles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        RaiseEvent FormLoad()

    End Sub

    ''' <summary>
    ''' Key events from the display control update the shared flags. A repeated KeyDown finds the
    ''' flag already DOWN and raises nothing.
    ''' </summary>
    Private Sub displayBundlesKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UserCtrlDisplayBundles.KeyDown
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_UP) Then
                cntrlKeyStatus = KEY_DOWN
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_UP) Then
                shiftKeyStatus = KEY_DOWN
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A KeyUp toggles only if the flag is DOWN, so a release without a recorded press raises
    ''' nothing.
    ''' </summary>
    Private Sub displayBundlesKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UserCtrlDisplayBundles.KeyUp
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_DOWN) Then
                cntrlKeyStatus = KEY_UP
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_DOWN) Then
                shiftKeyStatus = KEY_UP
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tree view feeds the same shared flags, so a key pressed here and released in another
    ''' watched control still pairs up.
    ''' </summary>
    Private Sub treeViewBundlesKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvJobProductBundle.KeyDown
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_UP) Then
                cntrlKeyStatus = KEY_DOWN
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_UP) Then
                shiftKeyStatus = KEY_DOWN
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub
    Private Sub treeViewBundlesKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvJobProductBundle.KeyUp
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_DOWN) Then
                cntrlKeyStatus = KEY_UP
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_DOWN) Then
                shiftKeyStatus = KEY_UP
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Form-level key events update the same flags; whether one keystroke reaches both the form and
    ''' a child depends on the form's key settings, and the flag check keeps a second DOWN from
    ''' toggling again.
    ''' </summary>
    Private Sub frmKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_UP) Then
                cntrlKeyStatus = KEY_DOWN
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_UP) Then
                shiftKeyStatus = KEY_DOWN
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub

    Private Sub frmKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_DOWN) Then
                cntrlKeyStatus = KEY_UP
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_DOWN) Then
                shiftKeyStatus = KEY_UP
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The define-bundle control's key handlers complete the set that keeps the flags current while
    ''' it has focus.
    ''' </summary>
    Private Sub defineBundlesKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UserCtrlDefineBundle.KeyDown
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_UP) Then
                cntrlKeyStatus = KEY_DOWN
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_UP) Then
                shiftKeyStatus = KEY_DOWN
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub
    Private Sub defineBundlesKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UserCtrlDefineBundle.KeyUp
        If e.KeyValue.Equals(Keys.ControlKey) Then
            If cntrlKeyStatus.Equals(KEY_DOWN) Then
                cntrlKeyStatus = KEY_UP
                RaiseEvent ControlKeyToggle()
            End If
        ElseIf e.KeyValue.Equals(Keys.ShiftKey) Then
            If shiftKeyStatus.Equals(KEY_DOWN) Then
                shiftKeyStatus = KEY_UP
                RaiseEvent ShiftKeyToggle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A mouse-up is passed on only when neither Ctrl nor Shift is held. Releasing with Shift down
    ''' raises no DefineBundleMouseIsUp, while the matching mouse-down is always passed on.
    ''' </summary>
    Private Sub defineBundleCtrl_MouseIsUp(ByVal point As System.Drawing.Point) Handles UserCtrlDefineBundle.MouseIsUp

        If cntrlKeyStatus.Equals(KEY_UP) Then
            If shiftKeyStatus.Equals(KEY_UP) Then
                RaiseEvent DefineBundleMouseIsUp(point)
            End If
        End If


    End Sub

    Private Sub defineBundleCtrl_MouseIsDown(ByVal point As System.Drawing.Point) Handles UserCtrlDefineBundle.MouseIsDown

        RaiseEvent DefineBundleMouseIsDown(point)

    End Sub

    Private Sub defineBundleCtrl_MouseIsMoving(ByVal point As System.Drawing.Point, ByVal dragging As Boolean) Handles UserCtrlDefineBundle.MouseIsMoving

        ' the mouse is still down - call the event

        If Not Cursor.Current Is Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If

        ' With no modifier held, every move is forwarded. With Ctrl or Shift held, only moves
        ' whose dragging is True are forwarded, so plain hovering is not reported.
        If cntrlKeyStatus.Equals(KEY_UP) And shiftKeyStatus.Equals(KEY_UP) Then
            RaiseEvent DefineBundleMouseIsMoving(point, dragging)
        Else
            If dragging = True Then
                RaiseEvent DefineBundleMouseIsMoving(point, dragging)
            End If
        End If

    End Sub


    Private Sub displayBundlesCtrl_MouseIsUp(ByVal point As System.Drawing.Point) Handles UserCtrlDisplayBundles.MouseIsUp

        RaiseEvent DisplayBundleMouseIsUp(point)

    End Sub

    Private Sub displayBundlesCtrl_MouseIsDown(ByVal point As System.Drawing.Point) Handles UserCtrlDisplayBundles.MouseIsDown

        RaiseEvent DisplayBundleMouseIsDown(point)

    End Sub

    ''' <summary>
    ''' Moves over the display control are forwarded whatever the Ctrl and Shift state.
    ''' </summary>
    Private Sub displayBundlesCtrl_MouseIsMoving(ByVal point As System.Drawing.Point, ByVal dragging As Boolean) Handles UserCtrlDisplayBundles.MouseIsMoving

        ' the mouse is still down - call the event
        If Not Cursor.Current Is Cursors.Default Then
            Me.Cursor = Cursors.Default
        End If
        RaiseEvent DisplayBundleMouseIsMoving(point, dragging)

    End Sub

    ''' <summary>
    ''' Cancel closes the form without raising Save.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only Save is raised; the form does not close itself here.
    ''' </summary>
    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click

        RaiseEvent Save()

    End Sub

    ''' <summary>
    ''' The display control renders before the define-bundle control.
    ''' </summary>
    Public Sub Render()

        Me.UserCtrlDisplayBundles.Render()
        Me.UserCtrlDefineBundle.Render()

    End Sub

    Private Sub btnScoreBundles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreBundles.Click

        ' RaiseEvent runs the subscribers before returning, so focus goes back to the
        ' define-bundle control after their work and its key events keep updating the flags.
        RaiseEvent ScoreBundlesClicked()
        UserCtrlDefineBundle.Focus()

    End Sub

    Private Sub btnSquareBundle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSquareBundle.Click

        ' Same order as Score Bundles: subscribers handle the event first, then focus returns to
        ' the define-bundle control.
        RaiseEvent SquareBundleClicked()
        UserCtrlDefineBundle.Focus()

    End Sub


End Class
