' Connects the inventory location filter window to callers that need the list of chosen locations.
' GetDefaultSelectedLocations fills a duplicate-free set and the Locations list from a
' comma-separated configuration value. SetComponentReference must run before the form loads,
' because assigning the WithEvents fields is what attaches the Handles methods below. On the first
' load the checklist is filled from InventoryLocationsBuilder, with configured defaults checked.
' Later loads restore the checks from Locations. OK commits the checked items, while Cancel only
' hides the form.
Imports MimeRia.Infrastructure.Interface

Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.Interface.Constants.Configs

Public Class InventoryLocationFilterMediator

    Private Const dataFileName As String = "location.dat"
    
    Protected WithEvents frmLocation As frmInventoryLocationFilter
    Protected WithEvents cmdSelectedAll As Button
    Protected WithEvents cmdClearAll As Button
    Protected WithEvents cmdOK As Button
    Protected WithEvents cmdCancel As Button
    Protected WithEvents chkListLocation As CheckedListBox
    ''' <summary>
    ''' SelectedLocations hands out this reference directly. OK and the first load replace it with a
    ''' new list, so a caller holding an earlier reference will not see those changes.
    ''' </summary>
    Private Locations As New ArrayList()
    ''' <summary>
    ''' Keyed by trimmed location name and used as a set to drop duplicates. It is never cleared, so
    ''' repeated default loads only add entries.
    ''' </summary>
    Dim locationHt As New Hashtable()

    Dim fileName As String = System.AppDomain.CurrentDomain.BaseDirectory + "\" + InventoryLocationFilterMediator.dataFileName

    Public ReadOnly Property SelectedLocations() As ArrayList
        Get
            Return Me.Locations
        End Get
    End Property

    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As InventoryLocationFilterMediator
        Return New InventoryLocationFilterMediator
    End Function

    ''' <summary>
    ''' The cast throws InvalidCastException for any view that is not a frmInventoryLocationFilter.
    ''' </summary>
    Public Sub SetComponentReference(ByVal frm As Library.ViewWin)

        Me.frmLocation = CType(frm, frmInventoryLocationFilter)
        Me.cmdSelectedAll = Me.frmLocation.btnSelectAll
        Me.cmdClearAll = Me.frmLocation.btnDeselectedAll
        Me.cmdOK = Me.frmLocation.btnOK
        Me.chkListLocation = Me.frmLocation.chkLstLocations
        Me.cmdCancel = Me.frmLocation.btnCancel
    End Sub


    Public Function GetDefaultSelectedLocations() As System.Collections.ArrayList
        Dim cfg As Infrastructure.Library.ConfigValueFacade = Infrastructure.Library.ConfigValueFacade.GetInstance
        Dim strDefaultLocations As String = cfg.GetConfigValue(Constants.Configs.InventoryLocationFilter.Name).Value
        ' For " A, B ,A,," the parts trim to A, B, A and two empty strings. Empties and the
        ' repeated A are skipped, and the sort yields [A, B]; sorting is needed because Hashtable
        ' values come in no defined order.
        Dim defaultLocations() As String = strDefaultLocations.Split(","c)
        For Each loc As String In defaultLocations
            If loc.Trim.Length > 0 Then
                If Not locationHt.Contains(loc.Trim) Then
                    locationHt.Add(loc.Trim, loc.Trim)
                End If
            End If
        Next

        Locations.Clear()
        Locations.AddRange(locationHt.Values)
        Locations.Sort()

        Return Locations
    End Function

    Private Sub frmLocation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmLocation.Load
        ' An empty checklist marks the first load. Items stay on the form across Hide and show, so
        ' later loads only resynchronize the check marks.
        If chkListLocation.Items.Count = 0 Then
            LoadingDefaultLocations()
        Else
            LoadingLocations()
        End If
    End Sub

    Private Sub LoadingDefaultLocations()
        Dim rows() As DataRow = InventoryLocationsBuilder.GetInstance().GetFilteredLocations(InventoryLocationType.FilterInventoryLocationsCutWhatIf)
        Dim row As DataRow
        Dim location As String
        For Each row In rows
            location = CStr(row("Location"))
            ' The Hashtable compares keys case-sensitively, so a configured default is checked
            ' only when it matches the location text exactly.
            If locationHt.Contains(location) Then
                chkListLocation.Items.Add(location, True)
            Else
                chkListLocation.Items.Add(location, False)
            End If
        Next

        ' Locations now follows the checklist's order. Configured defaults that are absent from
        ' the location table are dropped here.
        Locations = New ArrayList(chkListLocation.CheckedItems)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' An empty selection is refused; the form stays up and Locations keeps its previous
        ' contents.
        If chkListLocation.CheckedItems.Count = 0 Then
            MsgBox("Please select your considered locations", MsgBoxStyle.Information, "You should provide considered locations")
            frmLocation.BringToFront()
            frmLocation.Activate()
        Else
            Locations = New ArrayList(chkListLocation.CheckedItems)
            frmLocation.Hide()
        End If
    End Sub

    Private Sub cmdSelectedAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelectedAll.Click
        Me.chkListLocation.BeginUpdate()
        For i As Integer = 0 To Me.chkListLocation.Items.Count - 1
            Me.chkListLocation.SetItemChecked(i, True)
        Next
        Me.chkListLocation.EndUpdate()
        frmLocation.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub cmdClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearAll.Click
        Me.chkListLocation.BeginUpdate()
        For i As Integer = 0 To Me.chkListLocation.Items.Count - 1
            Me.chkListLocation.SetItemChecked(i, False)
        Next
        Me.chkListLocation.EndUpdate()
        frmLocation.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Locations is left untouched, so the next load restores the last committed checks and
        ' discards edits made in this session.
        frmLocation.Hide()
    End Sub

    Private Function LoadingLocations() As Boolean

        ' uncheck all the locations
        For index As Integer = 0 To chkListLocation.Items.Count - 1
            chkListLocation.SetItemChecked(index, False)
        Next

        For index As Integer = 0 To chkListLocation.Items.Count - 1
            For index1 As Integer = 0 To Locations.Count - 1
                If Locations.Item(index1).Equals(chkListLocation.Items(index)) Then
                    chkListLocation.SetItemChecked(index, True)
                    Exit For
                End If
            Next
        Next
        Return True
    End Function
End Class
