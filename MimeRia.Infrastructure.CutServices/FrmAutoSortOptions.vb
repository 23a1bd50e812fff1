''' <summary>
''' Dialog view for choosing how to sort: by length, by plot ID, by square bundle, or not at all,
''' with ascending or descending order as a secondary choice. It keeps no sort state of its own.
''' Each change to a radio button or the product list is passed on as a matching event, and whatever
''' listens to this view acts on it. Choosing length or plot ID enables the order group and its two
''' buttons, while square bundle or no sort disables them. The Sort button raises SortClicked and
''' then closes the form, while Close only closes it.
''' </summary>
Public Class FrmAutoSortOptions
    Inherits MVPViewBase

#Region " Events "
    Public Event SortClicked()
    Public Event ProductChanged()
    Public Event SortByLength()
    Public Event SortByPlotID()
    Public Event SortBySquareBundle()
    Public Event DoNotSort()
    Public Event MinorOptionAscending()
    Public Event MinorOptionDescending()
    Public Event MeasurementToPoint(ByVal value As Double)
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' CheckedChanged fires when this button is cleared as well as when it is set, so switching
    ''' from length to another option raises SortByLength again alongside that option's event.
    ''' </summary>
    Private Sub rdbtnLength_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnLength.CheckedChanged
        enableOrderBox()
        disableSquareBundle()
        RaiseEvent SortByLength()
    End Sub
    Private Sub rdbtnPlotId_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnPlotId.CheckedChanged
        enableOrderBox()
        disableSquareBundle()
        RaiseEvent SortByPlotID()
    End Sub
    Private Sub rdbtnSquareBundle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnSquareBundle.CheckedChanged
        disableOrderBox()
        enableSquareBundle()
        RaiseEvent SortBySquareBundle()
    End Sub
    Private Sub rdbtnDoNotSort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnDoNotSort.CheckedChanged
        disableOrderBox()
        disableSquareBundle()
        RaiseEvent DoNotSort()
    End Sub
    ''' <summary>
    ''' The group and both of its buttons are set together so that they stay in step.
    ''' </summary>
    Private Sub enableOrderBox()
        grpBxOrder.Enabled = True
        rdbtnAscending.Enabled = True
        rdbtnDescending.Enabled = True
    End Sub
    Private Sub disableOrderBox()
        grpBxOrder.Enabled = False
        rdbtnAscending.Enabled = False
        rdbtnDescending.Enabled = False
    End Sub
    Private Sub enableSquareBundle()

    End Sub
    Private Sub disableSquareBundle()

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' SortClicked is raised before Close so that subscribers can still read the selections while
    ''' the form is open.
    ''' </summary>
    Private Sub btnSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSort.Click
        RaiseEvent SortClicked()
        Me.Close()
    End Sub
    Private Sub cbProducts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProducts.SelectedIndexChanged
        RaiseEvent ProductChanged()
    End Sub

    ''' <summary>
    ''' This also fires when the button is cleared, so switching to descending raises this event
    ''' too.
    ''' </summary>
    Private Sub rdbtnAscending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnAscending.CheckedChanged
        RaiseEvent MinorOptionAscending()
    End Sub
    Private Sub rdbtnDescending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnDescending.CheckedChanged
        RaiseEvent MinorOptionDescending()
    End Sub
#End Region

#Region " Constructor "
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

End Class
