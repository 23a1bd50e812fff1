Public Class SawFileAF
    ' Abstract factory for the family of SawFile objects
    Implements ISawFileAF

#Region " SHARED METHODS "
    ''' <summary>
    ''' Resolves the concrete factory by reflection. The class name is this namespace plus the
    ''' ProdOrderType description, and that class must expose a public shared GetInstance.
    ''' </summary>
    Public Shared Function GetSawFileAF(ByVal sawFileType As ProdOrderType) As ISawFileAF
        Return CType(Type.GetType( _
          GetType(SawFileAF).Namespace.ToString & "." & sawFileType.Description _
          ).GetMethod("GetInstance", System.Reflection.BindingFlags.Public _
          Or System.Reflection.BindingFlags.Static).Invoke(Nothing, Nothing), ISawFileAF)
    End Function
#End Region

#Region " ASSOCIATE METHODS " 'these must be overwritten by associated classes
    ''' <summary>
    ''' The base versions return Nothing. Only subclasses that override these supply a usable
    ''' BLIP, formatter or strategy.
    ''' </summary>
    Public Overridable Function GetBLIP() As IBLIP Implements ISawFileAF.GetBLIP
        'to be implemented/overriden in specific classes
        Return Nothing
    End Function

    Public Overridable Function GetSawFileFormatter() As ISawFileFormatter Implements ISawFileAF.GetSawFileFormatter
        'to be implemented/overriden in specific classes
        Return Nothing
    End Function

    Public Overridable Function GetSawFileStrategy() As ISawFileStrategy Implements ISawFileAF.GetSawFileStrategy
        'to be implemented/overriden in specific classes
        Return Nothing
    End Function


#End Region

End Class
