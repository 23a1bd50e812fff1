Imports System.Xml.XPath

''' <summary>
''' Named prototype workstation with infeed, outfeed and alternate outfeed location lists, a
''' settable process, and shallow or deep cloning.
''' </summary>
Public Interface IWorkStation
    Inherits IPrototype

    Property InfeedLocations() As ArrayList
    Property OutfeedLocations() As ArrayList
    Property AltOutfeedLocations() As ArrayList

    Sub SetProcess(ByRef thisProcess As IProcess)

    Function GetProcess() As IProcess

    Function Clone(ByVal deepClone As Boolean) As IWorkStation

End Interface
