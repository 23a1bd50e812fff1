''' <summary>
''' Initializes against a ProtoManager passed ByRef and reports success as a Boolean.
''' </summary>
Public Interface IProtoInit

    Function Init(ByRef thisProtoMan As ProtoManager) As Boolean

End Interface
