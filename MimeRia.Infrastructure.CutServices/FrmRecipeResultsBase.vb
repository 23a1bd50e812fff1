''' <summary>
''' Base of the recipe results forms: the cut patterns above the statistics, each drawn by the
''' renderer that the presenter hands in.
''' </summary>
Public Class FrmRecipeResultsBase
    Inherits MVPViewBase
    Implements IRecipeResultsBase

    Friend WithEvents UserCtrlRecipeResultsCutPatterns As UserCtrlRecipeResultsCutPatterns
    Friend WithEvents UserCtrlRecipeResultsStats As UserCtrlRecipeResultsStats

    Public Sub New()
        Me.UserCtrlRecipeResultsCutPatterns = New UserCtrlRecipeResultsCutPatterns
        Me.UserCtrlRecipeResultsStats = New UserCtrlRecipeResultsStats
        Me.Controls.Add(Me.UserCtrlRecipeResultsCutPatterns)
        Me.Controls.Add(Me.UserCtrlRecipeResultsStats)
    End Sub

    Public Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public Function CutPatternRenderer(ByVal thisRenderer As IRenderer) As IRenderer Implements IRecipeResultsBase.CutPatternRenderer
        Me.UserCtrlRecipeResultsCutPatterns.IRenderer = thisRenderer
        Return thisRenderer
    End Function

    Public Function StatsRenderer(ByVal thisRenderer As IRenderer) As IRenderer Implements IRecipeResultsBase.StatsRenderer
        Me.UserCtrlRecipeResultsStats.IRenderer = thisRenderer
        Return thisRenderer
    End Function

    Public Sub RenderCutPatterns(ByRef objectToRender As Object) Implements IRecipeResultsBase.RenderCutPatterns
        Render(Me.UserCtrlRecipeResultsCutPatterns, objectToRender)
    End Sub

    Public Sub RenderCutPatterns() Implements IRecipeResultsBase.RenderCutPatterns
        Me.UserCtrlRecipeResultsCutPatterns.Render()
    End Sub

    Public Sub RenderStats(ByRef objectToRender As Object) Implements IRecipeResultsBase.RenderStats
        Render(Me.UserCtrlRecipeResultsStats, objectToRender)
    End Sub

    ''' <summary>
    ''' The optimiser renders from its own thread; the control is redrawn on the form's.
    ''' </summary>
    Private Sub Render(ByVal ctrl As MVPUserCtrlGraphics, ByVal objectToRender As Object)
        If ctrl.IRenderer Is Nothing Then Return
        ctrl.IRenderer.ObjectToRender = objectToRender
        If ctrl.InvokeRequired Then
            ctrl.BeginInvoke(New MethodInvoker(AddressOf ctrl.Render))
        Else
            ctrl.Render()
        End If
    End Sub

    Private _loaded As Boolean

    ''' <summary>
    ''' A form's auto-scaling resizes it before its Load event (under Mono the default font measures
    ''' wider than the designer's AutoScaleBaseSize), while the forms set their controls' renderers up
    ''' in Load: a Resize after the handle is made and before Load is raised once Load has run.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        If _loaded OrElse Not IsHandleCreated Then MyBase.OnResize(e)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        _loaded = True
        OnResize(e)
    End Sub

    ''' <summary>
    ''' Lays the statistics along the bottom and the cut patterns over the rest.
    ''' </summary>
    Protected Overridable Sub resizer(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.UserCtrlRecipeResultsStats.Width = Me.ClientSize.Width
        Me.UserCtrlRecipeResultsCutPatterns.Width = Me.ClientSize.Width
        Me.UserCtrlRecipeResultsCutPatterns.Height = Math.Max(0, Me.UserCtrlRecipeResultsStats.Top - Me.UserCtrlRecipeResultsCutPatterns.Top)
    End Sub
End Class

''' <summary>
''' Draws the cut patterns and reports the mouse in control coordinates: MouseIsDown for the left
''' button, OtherMouseDown for the others, MouseIsMoving with whether the left button is held.
''' The renderer lays the boards out when it first draws them, so the mouse is reported from then on
''' (a window that opens under the mouse gets a move before its first paint).
''' </summary>
Public Class UserCtrlRecipeResultsCutPatterns
    Inherits MVPUserCtrlGraphics

    Public Event MouseIsDown(ByVal point As Point)
    Public Event MouseIsUp(ByVal point As Point)
    Public Event MouseIsMoving(ByVal point As Point, ByVal dragging As Boolean)
    Public Event OtherMouseDown()
    Private _drawn As Boolean

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        _drawn = pIRenderer IsNot Nothing
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Not _drawn Then Return
        If e.Button = MouseButtons.Left Then
            RaiseEvent MouseIsDown(e.Location)
        Else
            RaiseEvent OtherMouseDown()
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If _drawn AndAlso e.Button = MouseButtons.Left Then RaiseEvent MouseIsUp(e.Location)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _drawn Then RaiseEvent MouseIsMoving(e.Location, e.Button = MouseButtons.Left)
    End Sub
End Class

''' <summary>
''' Draws the statistics of the recipe results.
''' </summary>
Public Class UserCtrlRecipeResultsStats
    Inherits MVPUserCtrlGraphics
End Class
