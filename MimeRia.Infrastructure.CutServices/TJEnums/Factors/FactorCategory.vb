' Implicit values: problem is 0, product is 1 and all is 2, so the default is problem.
Namespace TJEnums.Factors
    Public Enum FactorCategory
        problem
        product
        all
    End Enum
End Namespace
