Imports System.IO
Imports System.Text
Imports MimeRia.Infrastructure.Interface.Constants
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

''' <summary>
''' The file writers of the Alpine formatters. Every file goes into the batch's output folder and
''' is named after the work order.
''' </summary>
Partial Public Class AlpineLSTFormatter

    ''' <summary>
    ''' Writes the part lines to "&lt;work order&gt;.lst" and returns the file's full name.
    ''' </summary>
    Private Function WriteLSTFile(ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As String
        Dim fileName As String = AlpineFileName(WOnodeIter, ".lst")
        File.WriteAllText(fileName, _thisString.ToString())
        Return fileName
    End Function

    ''' <summary>
    ''' The output folder plus the work order's name with the given extension.
    ''' </summary>
    Protected Shared Function AlpineFileName(ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator, ByVal extension As String) As String
        Return OutputDirectory.GetInstance.FinalDirectory & _
            OutputDirectory.GetInstance.ReplaceSpecialChars(WorkOrderFacade.GetInstance.GetWOName(WOnodeIter)) & extension
    End Function
End Class

Partial Public Class AlpineOptimizedFormatter

    ''' <summary>
    ''' The stock of the recipe at recipeIndex: one line of board count and length in feet. The
    ''' first recipe starts the file, later ones are appended.
    ''' </summary>
    Private Sub WriteSUPFile(ByVal recipeIndex As Integer, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator)
        Dim recipe As RecipeResults = CType(_thisCollection.Item(recipeIndex), RecipeResults)
        Dim line As String = Math.Max(1, recipe.StackCnt) & "," & _
            FormatNumber(ConvertToFeet(CStr(recipe.ProdLen), RecipeBase.RECIPE_UOM), 6) & ControlChars.CrLf
        WriteAlpineLine(recipeIndex, AlpineFileName(WOnodeIter, ".sup"), line)
    End Sub

    ''' <summary>
    ''' The cuts of the recipe at recipeIndex, one line per piece: board number, length in feet
    ''' and plot label, in cutting order.
    ''' </summary>
    Private Sub WriteCUTFile(ByVal recipeIndex As Integer, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator)
        Dim recipe As RecipeResults = CType(_thisCollection.Item(recipeIndex), RecipeResults)
        Dim lengths() As Double = recipe.GetLengths()
        Dim prodIx() As Integer = recipe.GetProdIx()
        Dim lines As New StringBuilder
        For i As Integer = 0 To recipe.ProdCnt - 1
            lines.Append(recipeIndex).Append(",")
            lines.Append(FormatNumber(ConvertToFeet(CStr(lengths(i)), RecipeBase.RECIPE_UOM), 6)).Append(",")
            lines.Append(RSet(pThisWOF.GetMLPlotLabel(pThisWOF.GetMaterialListDetailIteratorAtIndex(WOnodeIter, prodIx(i) - 1)), 8))
            lines.Append(ControlChars.CrLf)
        Next
        WriteAlpineLine(recipeIndex, AlpineFileName(WOnodeIter, ".cut"), lines.ToString())
    End Sub

    ''' <summary>
    ''' Adds the PRE lines of the recipe's pieces and writes all lines so far to the PRE file.
    ''' </summary>
    Private Sub WritePREFile(ByVal recipeIndex As Integer, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator)
        Dim recipe As RecipeResults = CType(_thisCollection.Item(recipeIndex), RecipeResults)
        Dim prodIx() As Integer = recipe.GetProdIx()
        For i As Integer = 0 To recipe.ProdCnt - 1
            SetPREFileData(pThisWOF.GetMaterialListDetailIteratorAtIndex(WOnodeIter, prodIx(i) - 1))
        Next
        File.WriteAllText(AlpineFileName(WOnodeIter, ".pre"), _thisString.ToString())
    End Sub

    Private Shared Sub WriteAlpineLine(ByVal recipeIndex As Integer, ByVal fileName As String, ByVal text As String)
        If recipeIndex = 1 Then
            File.WriteAllText(fileName, text)
        Else
            File.AppendAllText(fileName, text)
        End If
    End Sub
End Class
