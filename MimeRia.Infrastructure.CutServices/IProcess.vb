' Named prototype that yields scheduled and produced inventory ratings as RatingsDictionary
' objects and clones itself either shallowly or deeply, as the flag selects.
Imports System.Xml.XPath

Public Interface IProcess
    Inherits IPrototype


    Function SchedInvRatings() As RatingsDictionary
    Function ProduceInvRatings() As RatingsDictionary
    Function Clone(ByVal deepClone As Boolean) As IProcess

End Interface
