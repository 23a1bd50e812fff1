''' <summary>
''' Runs a test on input and output objects passed ByRef, so the implementation may replace either
''' reference.
''' </summary>
Public Interface ITestable

    Sub Test(ByRef testInput As TestInput, _
             ByRef testOutput As TestOutput)
End Interface
