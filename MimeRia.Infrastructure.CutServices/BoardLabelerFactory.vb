' Builds the ordered list of labelers used for a board. GetLabelers always puts a single-marking
' and a double-marking labeler first. It then adds one labeler for each comma-separated token of
' the config string. Each token is resolved through LabelerTypes.MatchDesc, and the labeler is
' created by reflection from the type name that the match yields.
Imports MimeRia.Infrastructure.Interface

Public Class BoardLabelerFactory

    '------------------------Private Constructor---------------------------------------------------------
    Private Sub New()
    End Sub

    '------------------------Shared Methods--------------------------------------------------------------
    Public Shared Function GetInstance() As BoardLabelerFactory
        GetInstance = New BoardLabelerFactory()
    End Function

    Public Function GetLabelers(ByVal config As String) As ArrayList
        Dim myLabelers As ArrayList
        ' Tokens are trimmed before matching, so "Hole, Cart" gives "Hole" and "Cart"; a repeated
        ' token adds its labeler again.
        Dim ConfigArray() As String = config.Split(","c)
        Dim myConfigName As String
        myLabelers = New ArrayList()
        myLabelers.Add(SingleMarkingLabeler.GetInstance)
        myLabelers.Add(DoubleMarkingLabeler.GetInstance)
        For Each myConfigName In ConfigArray
            myLabelers.Add(Me.GetLabelerInstance(LabelerTypes.MatchDesc(myConfigName.Trim).ToString))
        Next
        Return myLabelers
    End Function

    Private Function GetLabelerInstance(ByVal labelTypeVal As String) As IBoardLabeler
        Dim mMethod As System.Reflection.MethodInfo
        Dim mLabelType As System.Type
        Dim mErrMsg As String
        Try
            ' The name is the factory's namespace plus the LabelerTypes id, ending in
            ' ".HoleLabeler" for example, so each id must name a class here that has a public
            ' shared GetInstance.
            mErrMsg = GetType(BoardLabelerFactory).Namespace.ToString + "." + labelTypeVal
            mLabelType = System.Type.GetType(mErrMsg)
            mMethod = mLabelType.GetMethod("GetInstance", System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public)
            GetLabelerInstance = CType(mMethod.Invoke(Nothing, Nothing), IBoardLabeler)
        Catch ex As Exception
            ' Any failure is raised with the labeler type name and the original cause.
            Throw New System.InvalidOperationException("Labeler could not be created: " + labelTypeVal, ex)
        End Try
    End Function

End Class
