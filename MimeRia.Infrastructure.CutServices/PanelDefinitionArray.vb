' Adds panel definitions to the shared list owned by PanelDefinitionDataModel, storing copies with
' length, width and depth converted from feet-inch-fraction text to total inches. The list is
' taken at construction, so PanelDefinitionDataModel.ResetDataModel must run first, and every
' instance made after the same reset adds to one list.
Option Strict On
Option Explicit On

Imports System.Collections

Public Class PanelDefinitionArray
    Private _panelDefinition As ArrayList

    Public Sub New()
        _panelDefinition = PanelDefinitionDataModel.PanelDefinition
    End Sub

    ''' <summary>
    ''' The stored entry is a fresh copy, so later edits to the caller's object do not reach the
    ''' list; a conversion error is raised before anything is added.
    ''' </summary>
    Public Function Add(ByRef panelDefinition As PanelDefinition) As Boolean
        Dim newPanelDefinition As PanelDefinition = New PanelDefinition

        newPanelDefinition.panelNumber = panelDefinition.panelNumber
        newPanelDefinition.panelLength = panelDefinition.panelLength
        newPanelDefinition.panelWidth = panelDefinition.panelWidth
        newPanelDefinition.panelDepth = panelDefinition.panelDepth
        newPanelDefinition.panelWeight = panelDefinition.panelWeight
        newPanelDefinition.panelArea = panelDefinition.panelArea

        newPanelDefinition.computedPanelLength = FootInchSixteenthsToDoubleAsString(panelDefinition.panelLength)
        newPanelDefinition.computedPanelWidth = FootInchSixteenthsToDoubleAsString(panelDefinition.panelWidth)
        newPanelDefinition.computedPanelDepth = FootInchSixteenthsToDoubleAsString(panelDefinition.panelDepth)

        _panelDefinition.Add(newPanelDefinition)

        Return True
    End Function

    Public Sub Display()
        Dim i As Integer
        Dim s As String

        For i = 0 To _panelDefinition.Count - 1

            s = ""
            s += " panelNumber "
            s += CType(_panelDefinition.Item(i), PanelDefinition).panelNumber
            s += " panelLength "
            s += CType(_panelDefinition.Item(i), PanelDefinition).panelLength
            s += " panelWidth "
            s += CType(_panelDefinition.Item(i), PanelDefinition).panelWidth
            s += " panelDepth "
            s += CType(_panelDefinition.Item(i), PanelDefinition).panelDepth
            s += " panelWeight "
            s += CType(_panelDefinition.Item(i), PanelDefinition).panelWeight
            s += " panelArea "
            s += CType(_panelDefinition.Item(i), PanelDefinition).panelArea

            s += " computedPanelLength "
            s += CType(_panelDefinition.Item(i), PanelDefinition).computedPanelLength
            s += " computedPanelWidth "
            s += CType(_panelDefinition.Item(i), PanelDefinition).computedPanelWidth
            s += " computedPanelDepth "
            s += CType(_panelDefinition.Item(i), PanelDefinition).computedPanelDepth

        Next

    End Sub

    Private Function FootInchSixteenthsToDoubleAsString(ByVal s As String) As String
        Dim delimiters As String = "'- /"""
        Dim validACharArray() As Char = delimiters.ToCharArray
        Dim denum As Double
        Dim feet As Integer
        Dim inches As Double
        Dim sixteenths As Double
        Dim result As String

        ' For 12'-6 3/8" the split gives 12, empty, 6, 3, 8, empty: feet 12, inches 6, fraction
        ' 3/8, so the result is 12*12 + 6.375 = 150.375.
        Dim ss As String() = s.Split(validACharArray)

        ' The first part is always read as feet and is parsed outside the Try, so text starting
        ' with a delimiter or a non-number throws to the caller.
        feet = CInt(ss(0))

        Try
            If ss.Length >= 3 Then
                inches = CDbl(ss(2))
                ' The throw is caught below and passed on to the caller, so no result is
                ' produced from this value.
                If inches > 12 Or inches < 0 Then
                    Throw New Exception("invalid inches")
                End If

                ' The fraction divides the fourth part by the fifth, so any denominator works, not
                ' only sixteenths.
                If ss.Length >= 5 Then
                    sixteenths = CDbl(ss(3))
                    denum = CDbl(ss(4))
                    inches = inches + (sixteenths / denum)
                End If
            Else
                ' With fewer than three parts, a quote after the first character marks the number
                ' as inches: 30" gives 30, while a bare 10 is read as feet and gives 120.
                If s.IndexOf("""") > 0 Then
                    inches = feet
                    feet = 0
                Else
                    inches = 0
                End If
            End If
        Catch ex As System.Exception
            Throw
        End Try

        result = CStr(feet * 12 + inches)

        Return result
    End Function

End Class
