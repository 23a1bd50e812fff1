' Builds the cut and ship work processes and work stations as prototypes and links each station to
' its process. Init stores the ProtoManager, and then LoadProcesses registers the Cut and Ship
' processes with source and destination inventory ratings taken from configuration.
' LoadWorkStations then fetches the CutStation and ShipStation prototypes, fills their infeed,
' outfeed and alternate outfeed locations from configuration, and attaches the configured process.
' WorkStation is the station prototype: it holds a name, three location lists and one process
' reference.
Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports MimeRia.Infrastructure.Interface
Class WorkStation
    Implements IWorkStation, IPrototype

#Region " Class-Level Declarations "

    Private _myName As String

    Private _myProcess As IProcess
    ''' <summary>
    ''' The location lists start empty, so Add can be called on them directly, as LoadWorkStations
    ''' does for the outfeed lists, whereas it replaces InfeedLocations whole.
    ''' </summary>
    Private _myInfeedLocations As ArrayList = New ArrayList
    Private _myOutfeedLocations As ArrayList = New ArrayList
    Private _myAltOutfeedLocations As ArrayList = New ArrayList

#End Region

#Region " Public Properties "

    Public Property Name() As String Implements IPrototype.Name
        Get
            Return _myName
        End Get
        Set(ByVal value As String)
            _myName = value
        End Set
    End Property

    Public Property InfeedLocations() As ArrayList Implements IWorkStation.InfeedLocations
        Get
            Return _myInfeedLocations
        End Get
        Set(ByVal value As ArrayList)
            _myInfeedLocations = value
        End Set
    End Property

    Public Property OutfeedLocations() As ArrayList Implements IWorkStation.OutfeedLocations
        Get
            Return _myOutfeedLocations
        End Get
        Set(ByVal value As ArrayList)
            _myOutfeedLocations = value
        End Set
    End Property

    Public Property AltOutfeedLocations() As ArrayList Implements IWorkStation.AltOutfeedLocations
        Get
            Return _myAltOutfeedLocations
        End Get
        Set(ByVal value As ArrayList)
            _myAltOutfeedLocations = value
        End Set
    End Property

#End Region

#Region " Constructor Factory "

    Public Sub New()
        'Default Constructor
    End Sub

    Public Shared Function GetInstance() As WorkStation
        Return New WorkStation
    End Function

#End Region

#Region " Public Methods "

    Public Function GetProcess() As IProcess Implements IWorkStation.GetProcess
        Return _myProcess
    End Function

    Public Sub SetProcess(ByRef thisProcess As IProcess) Implements IWorkStation.SetProcess
        _myProcess = thisProcess
    End Sub

    ''' <summary>
    ''' The shallow clone returns this same instance, so any change made through the result also
    ''' changes the original.
    ''' </summary>
    Public Function Clone() As IWorkStation
        Return Me
    End Function

    ''' <summary>
    ''' Returns a new WorkStation for a deep clone and this instance otherwise. Any exception is
    ''' reported to the exception service and Nothing is returned, so callers must handle Nothing.
    ''' </summary>
    Public Function Clone(ByVal deepClone As Boolean) As IWorkStation Implements IWorkStation.Clone
        Try
            If deepClone Then
                Return CreateDeepCopy()
            Else
                Return Clone()
            End If
        Catch ex As Exception
            Dim myExcept As Exception = ex
            SYREVAN.ExceptionService.Notify(myExcept)
        End Try
        Return Nothing
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Only the name carries over; the copy gets fresh empty location lists and no process.
    ''' </summary>
    Private Function CreateDeepCopy() As WorkStation
        Dim myNewWorkStation As WorkStation = WorkStation.GetInstance
        myNewWorkStation.Name = Name
        Return myNewWorkStation
    End Function

#End Region

End Class


Public Class WorkStationProcessFactory
    Implements IProtoInit

#Region " Class Level Declarations "

    Private _myProtoManager As ProtoManager

#End Region

#Region " Constructors/Factory Methods "

    Sub New()
        'Default Constructor
    End Sub

    Public Shared Function GetInstance() As WorkStationProcessFactory
        Return New WorkStationProcessFactory
    End Function

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Processes are loaded before stations because LoadWorkStations looks up process prototypes by
    ''' their configured names and attaches them. The method always returns True, so failures reach
    ''' the caller as exceptions rather than as a False result.
    ''' </summary>
    Public Function Init(ByRef thisProtoMan As ProtoManager) As Boolean Implements IProtoInit.Init
        _myProtoManager = thisProtoMan
        LoadProcesses()
        LoadWorkStations()
        Return True
    End Function

    Private Sub LoadProcesses()
        ' Each process is registered first and then fetched back by the same type and name so that
        ' its scheduling ratings can be added. The With block lets .GetConfigValue read from the
        ' config facade.
        With Library.ConfigValueFacade.GetInstance
            'Cut Process
            _myProtoManager.SetPrototype(ProtoTypes.WorkProcess.ToString, "Cut")
                CType(_myProtoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Cut"), WorkProcess).AddSchedRating( _
                    RatingParameter.SourceInventory, _
                    .GetConfigValue(Constants.Configs.CutSourceInventory.Name).Value)
                CType(_myProtoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Cut"), WorkProcess).AddSchedRating( _
                    RatingParameter.DestInventory, _
                    .GetConfigValue(Constants.Configs.CutDestinationInventory.Name).Value)

            'Ship Process
            _myProtoManager.SetPrototype(ProtoTypes.WorkProcess.ToString, "Ship")
                CType(_myProtoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Ship"), WorkProcess).AddSchedRating( _
                    RatingParameter.SourceInventory, _
                    .GetConfigValue(Constants.Configs.ShipSourceInventory.Name).Value)
                CType(_myProtoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, "Ship"), WorkProcess).AddSchedRating( _
                    RatingParameter.DestInventory, _
                    .GetConfigValue(Constants.Configs.ShipDestinationInventory.Name).Value)
        End With
    End Sub

    Private Sub LoadWorkStations()
        With Library.ConfigValueFacade.GetInstance
            'Cut WorkStation
            Dim myCutWorkStation As IWorkStation = _
                CType(_myProtoManager.GetPrototype(ProtoTypes.WorkStation.ToString, "CutStation"), IWorkStation)
            ' Infeed locations are replaced with the de-duplicated, sorted list from
            ' configuration, whereas the outfeed and alternate outfeed lists below each get one
            ' configured value appended.
            myCutWorkStation.InfeedLocations() = GetDefaultSelectedLocations(Constants.Configs.CutInputLocation.Name)
            myCutWorkStation.OutfeedLocations.Add( _
                .GetConfigValue(Constants.Configs.CutOutputLocation.Name).Value)
            myCutWorkStation.AltOutfeedLocations.Add( _
                .GetConfigValue(Constants.Configs.CutAlternateOutputLocation.Name).Value)
            ' The process is chosen by a name stored in configuration rather than a fixed one. It
            ' is given a WorkStation rating with this station's name before the station links to
            ' it.
            Dim myWorkProcess As WorkProcess = CType(_myProtoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, _
                .GetConfigValue(Constants.Configs.CutProcess.Name).Value), WorkProcess)
            myWorkProcess.AddSchedRating(RatingParameter.WorkStation, myCutWorkStation.Name.ToString)
            myCutWorkStation.SetProcess(CType(myWorkProcess, IProcess))

            'Ship WorkStation
            Dim myShipWorkStation As IWorkStation = CType(_myProtoManager.GetPrototype(ProtoTypes.WorkStation.ToString, _
                "ShipStation"), IWorkStation)
            myShipWorkStation.InfeedLocations() = GetDefaultSelectedLocations(Constants.Configs.ShipInputLocation.Name)
            myShipWorkStation.OutfeedLocations.Add( _
                .GetConfigValue(Constants.Configs.ShipOutputLocation.Name).Value)
            myShipWorkStation.AltOutfeedLocations.Add( _
                .GetConfigValue(Constants.Configs.ShipAlternateOutputLocation.Name).Value)
            ' myWorkProcess is reused for the ship process; the cut station keeps its own
            ' reference from the earlier SetProcess call.
            myWorkProcess = CType(_myProtoManager.GetPrototype(ProtoTypes.WorkProcess.ToString, .GetConfigValue(Constants.Configs.ShipProcess.Name).Value), WorkProcess)
            myWorkProcess.AddSchedRating(RatingParameter.WorkStation, myShipWorkStation.Name.ToString)
            myShipWorkStation.SetProcess(CType(myWorkProcess, IProcess))
        End With
    End Sub

    ''' <summary>
    ''' Turns a comma-separated config value into a list of unique, trimmed, non-empty entries in
    ''' sorted order. For example, " B, A,,B " yields B, A and B after trimming and dropping the
    ''' empty entry; the Hashtable then drops the second B, and sorting gives A, B.
    ''' </summary>
    Public Function GetDefaultSelectedLocations(ByVal fullPathKey As String) As ArrayList
        Dim myConfigKeys As String = Library.ConfigValueFacade.GetInstance.GetConfigValue(fullPathKey).Value
        ' Keys are compared exactly, so two entries that differ only in case are both kept.
        Dim myUniqueLocations As New Hashtable
        Dim myArrayList As New ArrayList
        For Each myKey As String In myConfigKeys.Split(","c)
            If myKey.Trim.Length > 0 Then
                If Not myUniqueLocations.Contains(myKey.Trim) Then
                    myUniqueLocations.Add(myKey.Trim, myKey.Trim)
                End If
            End If
        Next

        myArrayList.AddRange(myUniqueLocations.Values)
        ' Sorting is needed because Hashtable.Values comes back in no defined order.
        myArrayList.Sort()

        Return myArrayList
    End Function

#End Region
End Class
