' Defines a test renderer that paints a fixed gradient, lines and ellipses, a test presenter that
' hands its data model to a user control's renderer, and an NUnit fixture for PresenterProxy. The
' fixture registers a delegate under PresenterType.Test and dispatches an argument array. The
' delegate copies args(0) into a helper object's flag, which the test then asserts. SetUp rebuilds
' the helper, the proxy reference and the delegate before each test.
Imports System.Xml.XPath
Imports NUnit.Framework

Imports MimeRia.Infrastructure.bribeLioSharedServices

Public Class TestMVPRenderer
    Inherits RendererBase

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As TestMVPRenderer
        Return New TestMVPRenderer()
    End Function

    ''' <summary>
    ''' Drawing is skipped while pRendering is set, and the flag is cleared after the Try block
    ''' whether drawing finished or Notify handled an exception; the same g is returned.
    ''' </summary>
    Public Overrides Function Render(ByRef g As Graphics, ByVal width As Integer, ByVal height As Integer) As Graphics
        If Not pRendering Then
            Try
                pRendering = True

                g.Clear(Color.LightGray)

                'Linear gradient
                Dim br As New Drawing2D.LinearGradientBrush(New PointF(0, 0), New PointF(width - 1, height - 1), _
                                                            Color.LightBlue, Color.DarkGray)

                g.FillRectangle(br, New Rectangle(0, 0, width - 1, height - 1))
                br.Dispose()

                'Drawing 2d
                Dim pn As New Pen(Color.Blue)
                g.DrawLine(pn, 100, 100, 200, 500)
                pn.Dispose()

                pn = New Pen(Color.Turquoise, 5)
                g.DrawLine(pn, 50, 50, width, height)
                pn.Dispose()

                'ellipse
                Dim peWidth As Integer = 4
                Dim pe As New Pen(Color.CadetBlue, peWidth)

                ' The ellipse is inset by half the pen width so the stroke stays inside the area:
                ' with peWidth 4 it starts at 2,2 and is width-4 wide, so its outer edge reaches
                ' width.
                g.DrawEllipse(pe, CInt(peWidth / 2), CInt(peWidth / 2), width - peWidth, height - peWidth)
                pe.Dispose()

                pe = New Pen(Color.LightPink, 1)
                g.DrawEllipse(pe, 1, 1, width - peWidth, height - peWidth)
                pe.Dispose()

                pe = New Pen(Color.Red, 1)
                ' CInt rounds halves to even, so a width of 101 gives 50.5 and an ellipse 50 wide.
                g.DrawEllipse(pe, 1, 1, CInt(width / 2), CInt(height / 2))
                pe.Dispose()

            Catch ex As Exception
                SYREVAN.ExceptionService.Notify(ex)
            End Try
        End If

        pRendering = False

        Return g
    End Function

End Class

Public Class TestMVPUserCtrlPresenter
    Inherits MVPPresenterBase

    Private _mvpUserCtrlGraphics As MVPUserCtrlGraphics

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As TestMVPUserCtrlPresenter
        Return New TestMVPUserCtrlPresenter()
    End Function

    Protected Overrides Sub init()
        MyBase.init()

        ' Throws InvalidCastException unless the view is a FrmTestMVPUserCtrlGraphics;
        ' loadViewFromModel depends on this field being set here first.
        _mvpUserCtrlGraphics = (CType(IMVPView, FrmTestMVPUserCtrlGraphics)).TestMVPUserCtrlGraphics1
    End Sub

    Protected Overrides Sub loadViewFromModel()
        ' The data model is passed to the control as its renderer.
        _mvpUserCtrlGraphics.IRenderer = DataModel
    End Sub

    Protected Overrides Sub saveToModel()
    End Sub

    Protected Overrides Sub viewUpdated()
    End Sub

End Class

<TestFixture()> _
Public Class TestPresenterProxy
    ''' <summary>
    ''' Records the Boolean found in args(0), starting as False, so a test can see whether dispatch
    ''' reached the delegate.
    ''' </summary>
    Private Class classDelegate
        Public result As Boolean
        Public Sub New()
            Me.result = False
        End Sub
        Public Sub delegateMethod(ByRef args() As Object)
            Me.result = CType(args(0), Boolean)
        End Sub
    End Class
    Private _classDelegate As classDelegate
    Private _presenterProxy As PresenterProxy
    ''' <summary>
    ''' Matches delegateWork's signature so it can be registered with the proxy.
    ''' </summary>
    Private Delegate Function delegatePresenterTemplate(ByRef args() As Object) As Object
    Private _delegatePresenter As delegatePresenterTemplate

#Region " SetUp & TearDown "

    <SetUp()> _
    Public Sub Init()
        _classDelegate = New classDelegate()
        _presenterProxy = PresenterProxy.GetInstance()
        _delegatePresenter = AddressOf delegateWork
    End Sub

#End Region

#Region " Tests "

    <Test()> _
    Public Sub TestDelegate()
        _presenterProxy.RegisterPresenter(PresenterType.Test, _delegatePresenter)
        Assert.IsFalse(_classDelegate.result)

        Dim args() As Object = {True}
        ' Dispatching True is expected to run delegateWork and set result.
        _presenterProxy.Dispatch(PresenterType.Test, args)
        Assert.IsTrue(_classDelegate.result)
    End Sub

    <Test()> _
    Public Sub TestUpdatingDelegate()
        _presenterProxy.RegisterPresenter(PresenterType.Test, _delegatePresenter)
        ' Registering the same key twice only needs to complete without an exception; the
        ' assertion itself always passes.
        _presenterProxy.RegisterPresenter(PresenterType.Test, _delegatePresenter) ' Updating
        Assert.IsTrue(True)
    End Sub

    Private Function delegateWork(ByRef args() As Object) As Object
        _classDelegate.delegateMethod(args)
        Return Nothing
    End Function

#End Region

#Region " Disposal "

    <TearDown()> _
    Public Sub Dispose()

    End Sub

#End Region

End Class
