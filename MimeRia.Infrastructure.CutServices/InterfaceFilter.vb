''' <summary>
''' Acts as a reflection TypeFilter: returns True only when the type's ToString text exactly equals
''' the criteria's ToString text, case included.
''' </summary>
Public Class InterfaceFilter
    Public Shared Function MyInterfaceFilter(ByVal typeObj As Type, ByVal criteriaObj As Object) As Boolean
        If typeObj.ToString().Equals(criteriaObj.ToString()) Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
