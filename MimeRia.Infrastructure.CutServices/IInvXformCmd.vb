' Command contract that executes over a ProdOrderXformCollection with a string prefix and returns
' an untyped Object. GetSerialObject returns such a collection for a prefix.
Imports MimeRia.Infrastructure.JalriTo
Public Interface IInvXformCmd

    Function Execute(ByVal collection As ProdOrderXformCollection,
                     ByVal prefix As String) As Object

    Function GetSerialObject(ByVal prefix As String) As ProdOrderXformCollection

End Interface
