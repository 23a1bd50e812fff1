' Builds a Product subclass for a UserDefinedInvItemType by reflection. The type's ID, prefixed
' with this class's namespace, names the class to instantiate. Any failure is swallowed, and Build
' then returns whatever the product field already held, which is Nothing on a fresh instance. Test
' calls Build once for each type, in enumeration order.
Imports System.Collections
Public Class UserDefinedInvItemFactory

    Friend product As Product

    ' Hide constructor.  This class is designed to be used in Singleton fashion.
    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As UserDefinedInvItemFactory
        Return New UserDefinedInvItemFactory
    End Function
    
    Public Function Build(ByVal UDII_Type As UserDefinedInvItemType) As Product
        Try
            ' Example: UserDefinedInvItemTypeJoist becomes
            ' MimeRia.Infrastructure.CutServices.UserDefinedInvItemTypeJoist.
            Dim class2Build As String = GetType(UserDefinedInvItemFactory).Namespace.ToString & "." _
            & UDII_Type.ToString
            ' Type.GetType given only a type name, with no assembly, searches this assembly and
            ' mscorlib only. If it returns Nothing, CreateInstance throws, and the catch absorbs
            ' that.
            Dim o As [Object] = Activator.CreateInstance(Type.GetType(class2Build))
            ' DirectCast throws for a class that does not inherit Product, so such a class also
            ' ends in the catch.
            product = DirectCast(o, Product)
        Catch ex As Exception
            ' Do nothing here
        End Try
        Return product
    End Function

        Public Sub Test()
            ' Test all the types
            Dim it As IEnumerator = UserDefinedInvItemType.Elements()
            While it.MoveNext()
                Dim udtype As UserDefinedInvItemType = CType(it.Current, UserDefinedInvItemType)
                Dim itm As Product = UserDefinedInvItemFactory.GetInstance.Build(udtype)
            End While
        End Sub
End Class
