''' <summary>
''' Base contract for named prototypes, which IProcess and IWorkStation both extend.
''' </summary>
Public Interface IPrototype

    Property Name() As String

End Interface
