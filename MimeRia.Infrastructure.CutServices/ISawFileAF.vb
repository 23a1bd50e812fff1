' Factory for the three collaborators ISawFileStrategy.Execute works with: a strategy, an IBLIP
' and a formatter.
Imports System.Xml.XPath

Public Interface ISawFileAF

    Function GetSawFileStrategy() As ISawFileStrategy
    Function GetBLIP() As IBLIP
    Function GetSawFileFormatter() As ISawFileFormatter

End Interface
