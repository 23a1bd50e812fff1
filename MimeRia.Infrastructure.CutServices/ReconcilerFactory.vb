Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

''' <summary>
''' Factory used to construct CollisionReconciler objects.  Consumes a comma delimeted list of collision reconciler strategies.
''' </summary>
''' <remarks></remarks>
Public Class ReconcilerFactory

    Private Sub New()
    End Sub


    ' factory
    Public Shared Function GetInstance() As ReconcilerFactory
        Return New ReconcilerFactory
    End Function

    ''' <summary>
    ''' Builds the chain in the listed order and always ends it in NullLabelStrategy. For
    ''' example, "A,B" gives A, then B, then Null. Names that cannot be resolved are skipped
    ''' without error.
    ''' </summary>
    Public Function Build(ByVal config As String, Optional ByVal altLabel As String = "") As ICollisionReconciler
        Dim ConfigArr() As String = config.Split(New Char() {","c}) ' build array of steps from config
        Dim newRec As ICollisionReconciler
        Dim recFinal As ICollisionReconciler = NullLabelStrategy.GetInstance
        Dim recName As String

        ' Each new reconciler is linked in front of the chain built so far. Without the
        ' reverse the chain would run last step first.
        Array.Reverse(ConfigArr) ' Need to assemble from last in list to first in list

        For Each recName In ConfigArr
            newRec = GetReconcilerInstance(CollisionReconcilerTypes.MatchDesc(recName).ToString)
            If newRec IsNot Nothing Then
                ' If AlternateLabelStrategy and AltLabel provided, init...
                If recName = CollisionReconcilerTypes.AlternateLabelStrategy.Description Then CType(newRec, AlternateLabelStrategy).Init(altLabel)

                ' Chain Reconcilers
                newRec.NextReconciler = recFinal
                recFinal = newRec
            End If
        Next

        Return recFinal

    End Function

    ''' <summary>
    ''' Resolves the type by name in this class's namespace and calls its public static
    ''' GetInstance. Any failure, such as an unknown type, a missing method or a wrong
    ''' interface, returns Nothing.
    ''' </summary>
    Private Function GetReconcilerInstance(ByVal colTypeVal As String) As ICollisionReconciler
        Const staticGetInstanceMethodName As String = "GetInstance"
        Dim labeler As ICollisionReconciler
        Try
            Dim typeName As String = GetType(ReconcilerFactory).Namespace.ToString + "." + colTypeVal
            Dim myFuncInfo As System.Reflection.MethodInfo
            'could not cast to object only to ICollisionReconciler - works fine casting to ISawTool...
            myFuncInfo = Type.GetType(typeName).GetMethod(staticGetInstanceMethodName, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static)
            labeler = CType(myFuncInfo.Invoke(Nothing, Nothing), ICollisionReconciler)
        Catch ex As Exception
            Return Nothing
        End Try
        Return labeler
    End Function


End Class
