' Paints the bundles in the rendered Collection as a grid of 60 by 60 tiles, filled left to right
' and then row by row; each tile shows the bundle's ID in its top quarter and its image below.
' Render records the column count from the client width, and FindBundle uses that stored count to
' turn a point back into a grid position, so FindBundle matches the most recent Render.
Imports System.Drawing

Public Class DisplayBundlesRenderer
    Inherits RendererBase

    Protected pInvFont As Font
    Protected pInvPen As Pen
    Protected pFontBrush As SolidBrush
    ''' <summary>
    ''' Both highlight indexes start at -1, which no tile position matches, so nothing is
    ''' highlighted until they are set.
    ''' </summary>
    Private pActiveBundle As Integer = -1
    Private pCurrentBundleDisplayed As Integer = -1
    Private pQuiteZoneX As Integer = 20
    Private Const BUNDLE_WIDTH As Integer = 60
    Private Const BUNDLE_HEIGHT As Integer = 60
    Dim maxRows As Integer
    Dim maxColumns As Integer

    Private Sub New()
        pInvFont = New Font("Arial", 8)
        pInvPen = New Pen(Color.Black, 1)
        pFontBrush = New SolidBrush(Color.Black)
    End Sub
    Public Shared Function GetInstance() As DisplayBundlesRenderer
        Return New DisplayBundlesRenderer
    End Function
    ''' <summary>
    ''' Does nothing while pRendering is set; after clearing, it stops when there is no collection
    ''' or the surface is too small for one tile.
    ''' </summary>
    Public Overrides Function Render(ByRef g As Graphics, ByVal width As Integer, ByVal height As Integer) As Graphics
        If pRendering = False Then
            g.Clear(Color.FromArgb(236, 233, 216))
            If bundleCollection Is Nothing Then Return g
            If width <= 60 Then Return g
            If height <= 60 Then Return g

            ' DRAW THE BACKROUND COLOR
            Dim borderBrush As SolidBrush = New SolidBrush(Color.Black)
            Dim backBrush As SolidBrush = New SolidBrush(Color.FromKnownColor(Drawing.KnownColor.Control))

            maxRows = Math.Floor(height / BUNDLE_HEIGHT)
            maxColumns = Math.Floor(width / BUNDLE_WIDTH)

            ' i starts at maxColumns so that i - maxColumns + 1 is the 1-based Collection position
            ' k, placed at column (k - 1) Mod maxColumns and row (k - 1) \ maxColumns. With 5
            ' columns, item 1 lands at (0, 0), item 5 at (240, 0) and item 6 at (0, 60).
            For i As Integer = maxColumns To bundleCollection.Count + maxColumns - 1
                Dim p As BundleDataModel = bundleCollection.Item(i - maxColumns + 1)
                Dim background As Rectangle
                Dim styleRect As Rectangle
                Dim imageRect As Rectangle
                Dim styleHeight As Integer
                Dim columnWidth As Integer

                background = New Rectangle
                background.Width = BUNDLE_WIDTH
                background.Height = BUNDLE_HEIGHT

                ' The current bundle wins over the active one when both indexes name the same
                ' tile; every branch sets both brush colors because the brushes are shared across
                ' the loop.
                If i - maxColumns + 1 = currentBundle Then
                    borderBrush.Color = Color.White
                    backBrush.Color = Color.Blue
                ElseIf i - maxColumns + 1 = activeBundle Then
                    borderBrush.Color = Color.Black
                    backBrush.Color = Color.LightBlue
                Else
                    borderBrush.Color = Color.Black
                    backBrush.Color = Color.FromKnownColor(Drawing.KnownColor.Control)

                End If
                background.X = (i Mod maxColumns) * BUNDLE_WIDTH
                background.Y = Convert.ToInt32((Math.Floor((i - maxColumns) / maxColumns))) * BUNDLE_HEIGHT
                g.FillRectangle(backBrush, background)

                ' IMAGE SECTION
                styleRect = New Rectangle

                styleRect.X = background.X
                styleRect.Y = background.Y
                styleRect.Width = background.Width
                styleHeight = background.Height / 4
                styleRect.Height = styleHeight

                imageRect = New Rectangle
                imageRect.X = styleRect.X
                imageRect.Y = background.Y + styleRect.Height
                imageRect.Width = background.Width
                imageRect.Height = background.Height - styleRect.Height

                ' IMAGE IS INSET BY A QUARTER OF ITS AREA ON EACH SIDE
                columnWidth = imageRect.Height / 4
                Dim columnHeight As Integer = imageRect.Width / 4
                imageRect.X = imageRect.X + columnHeight
                imageRect.Y = imageRect.Y + columnWidth
                imageRect.Width = imageRect.Width - (columnHeight * 2)
                imageRect.Height = imageRect.Height - (columnWidth * 2)

                g.DrawString(p.BundleID, pInvFont, borderBrush, CSng(styleRect.X), CSng(styleRect.Y))
                g.DrawImage(p.Image, imageRect)
            Next
            borderBrush.Dispose()
            backBrush.Dispose()
        End If
        Return g

    End Function
    ''' <summary>
    ''' Converts a point to a 0-based grid position, column + row * maxColumns; for example, (130,
    ''' 70) with 5 columns gives 2 + 1 * 5 = 7. Returns -1 when there is no collection, when the
    ''' position is negative or past the last bundle, or when the point lies right of the last
    ''' column; before any Render, maxColumns is 0, so any point gives -1.
    ''' </summary>
    Public Function FindBundle(ByVal point As Point) As Integer
        Dim index As Integer
        Dim X As Integer
        Dim Y As Integer

        X = Math.Floor(point.X / BUNDLE_WIDTH)
        Y = Math.Floor(point.Y / BUNDLE_HEIGHT)
        index = X + (Y * maxColumns)
        If bundleCollection Is Nothing Then
            index = -1
        ElseIf index >= bundleCollection.Count Then
            index = -1
        ElseIf index < 0 Then
            index = -1
        ElseIf X >= maxColumns Then
            index = -1

        End If
        Return index
    End Function

    Public Property activeBundle() As Integer
        Get
            Return pActiveBundle
        End Get
        Set(ByVal Value As Integer)
            pActiveBundle = Value

        End Set
    End Property


    Public Property currentBundle() As Integer
        Get
            Return pCurrentBundleDisplayed
        End Get
        Set(ByVal Value As Integer)
            pCurrentBundleDisplayed = Value
        End Set
    End Property
    Public ReadOnly Property bundleCollection() As Collection
        Get
            Return pObjectToRender
        End Get

    End Property
End Class
