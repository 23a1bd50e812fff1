' Builds the text of an LST saw file from a work order, one comma-separated line per material-list
' entry. WriteFiles loads the label offset, then SetLSTParts handles each entry in turn. For each
' entry it collects mark and label positions from the marking operations and adds evenly spaced
' ticks. It then sorts them as strings and packs as many as fit into a single label field. Every
' position is converted to feet through ConvertToFeet, and layout settings are read from the
' config facade each time they are needed. WriteFiles returns whatever WriteLSTFile produces for
' the work order.
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

Partial Public Class AlpineLSTFormatter
    Inherits SawFileFormatterBase
    Private Const BAD_DOUBLE As Double = -1
    'private vars only used on this class
    Private _thisCollection As Collection
    Private pThisWOF As WorkOrderFacade
    ''' <summary>
    ''' Counts the part lines written: it rises by one per material-list entry, not by that entry's
    ''' quantity.
    ''' </summary>
    Private _totalQuantity As Integer = 0
    ''' <summary>
    ''' Collects every part line that SetLSTParts builds, each one ending in CrLf.
    ''' </summary>
    Private _thisString As System.Text.StringBuilder = New System.Text.StringBuilder
    ''' <summary>
    ''' Label field of the part being built; SetLSTParts empties it for each part and
    ''' SetOrderedMarkings fills it.
    ''' </summary>
    Private _thisLabel As String
    ''' <summary>
    ''' Distance in feet added to every mark position, but not to labels or ticks; GetAlpineParms
    ''' loads it.
    ''' </summary>
    Private _labelOffset As Double
    ''' <summary>
    ''' Mark, label and tick entries of the current part; cleared for each part and sorted as
    ''' strings before they are joined.
    ''' </summary>
    Private _labelMarkArray As ArrayList = New ArrayList
    Private _cvf As MimeRia.Infrastructure.Library.ConfigValueFacade

    Protected Sub New()
        MyBase.new()
        pThisWOF = WorkOrderFacade.GetInstance
        _cvf = MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance()
    End Sub
    Public Shadows Shared Function GetInstance() As AlpineLSTFormatter
        Return New AlpineLSTFormatter
    End Function
    'Write the LST files
    Public Overrides Function WriteFiles(ByVal recipeResultsCollection As Collection, _
                                ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As String

        'Store the Recipe Results Collection in the private variable for this class
        _thisCollection = recipeResultsCollection
        Dim MLnodeIter As System.Xml.XPath.XPathNodeIterator
        ' Each node of this iterator produces exactly one output line.
        MLnodeIter = pThisWOF.GetMaterialListDetailIterator(WOnodeIter)
        ' Must run before SetLSTParts so that _labelOffset is set before any mark is positioned.
        GetAlpineParms()
        Call SetLSTParts(MLnodeIter)
        Return WriteLSTFile(WOnodeIter)
    End Function
    Private Sub GetAlpineParms()
        Dim cvf As MimeRia.Infrastructure.Library.ConfigValueFacade
        cvf = MimeRia.Infrastructure.Library.ConfigValueFacade.GetInstance()
        _labelOffset = cvf.GetConfigValue(Constants.Configs.AlpineLabelOffset.Name).Value
    End Sub
    Private Sub SetLSTParts(ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator)
        Dim thisBoardLen As String
        Dim thisPlotLabel As String

        ' The body runs before the first MoveNext, so it reads the iterator's current node first
        ' and writes nothing when the iterator has no entries.
        If MLnodeIter.Count > 0 Then
        Do
            _thisLabel = ""
            _labelMarkArray.Clear()
            Dim qty As Integer = pThisWOF.GetMLProductQuantity(MLnodeIter)
            ' The board length is converted from the entry's own unit to feet and kept as text
            ' with six decimals, so 3657.6 mm gives 12.000000. This text is the length field of
            ' the line, and converted back it is the limit passed to CheckLabelPosition.
            thisBoardLen = FormatNumber(ConvertToFeet(CStr(pThisWOF.GetMLDecimalLength(MLnodeIter)), _
                            CStr(pThisWOF.GetMLUnitOfMeasurement(MLnodeIter))), 6)
            ' RSet right-aligns the plot label in eight characters, so A1 becomes six spaces
            ' followed by A1.
            thisPlotLabel = RSet(pThisWOF.GetMLPlotLabel(MLnodeIter), 8)

            ' Marks and labels are gathered first and ticks after them; that order does not
            ' matter, because SortLSTMarkings reorders every entry.
            Call SetLSTMarkings(MLnodeIter, thisBoardLen)
            Call SetLSTDumbTicks(CDbl(thisBoardLen))

            Call SortLSTMarkings()
            Call SetOrderedMarkings()

            ' The line is quantity,1,length,plot label,label field,cost code,0,1; for example,
            ' quantity 4 on a 12-foot board starts 4,1,12.000000.
            _thisString.Append(qty)
            _thisString.Append(",1,")
            _thisString.Append(thisBoardLen)
            _thisString.Append(",")
            _thisString.Append(thisPlotLabel)
            _thisString.Append(",")
            _thisString.Append(_thisLabel)
            _thisString.Append(",")
            _thisString.Append(_cvf.GetConfigValue(Constants.Configs.AlpineCostCode.Name).Value)
            _thisString.Append(",0,1")
            _thisString.Append(ControlChars.CrLf)
            _totalQuantity += 1
        Loop Until Not MLnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTMarkings(ByRef MLnodeIter As System.Xml.XPath.XpathNodeIterator, ByVal partLength As Double)
        ' Each marking operation adds single marks, double marks and six kinds of labels to
        ' _labelMarkArray. The loops here follow the same read-then-MoveNext pattern as
        ' SetLSTParts.
        Dim MOnodeIter As System.Xml.XPath.XPathNodeIterator = pThisWOF.GetMarkingOperationsIterator(MLnodeIter)
        If MOnodeIter.Count > 0 Then
            Do
                SetLSTSingleMarks(MOnodeIter, partLength)
                SetLSTDoubleMarks(MOnodeIter, partLength)
                SetLSTCartingLabels(MOnodeIter, partLength)
                SetLSTPlotMemberLabels(MOnodeIter, partLength)
                SetLSTUserMemberLabels(MOnodeIter, partLength)
                SetLSTHoleLabels(MOnodeIter, partLength)
                SetLSTIntersectLabels(MOnodeIter, partLength)
                SetLSTAccessoryLabels(MOnodeIter, partLength)
            Loop Until Not MOnodeIter.MoveNext
        End If
    End Sub
    ''' <summary>
    ''' Each label kind gets its own iterator from the facade, but all of them share
    ''' SetLSTGenericLabel.
    ''' </summary>
    Private Sub SetLSTAccessoryLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim ALnodeIter As System.Xml.XPath.XPathNodeIterator
        ALnodeIter = pThisWOF.GetAccessoryLabelIterator(markOpIter)
        If ALnodeIter.Count > 0 Then
            Do
                Call SetLSTGenericLabel(ALnodeIter, partLength)
            Loop Until Not ALnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTCartingLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim CLnodeIter As System.Xml.XPath.XPathNodeIterator
        CLnodeIter = pThisWOF.GetCartingLabelIterator(markOpIter)
        If CLnodeIter.Count > 0 Then
            Do
                Call SetLSTGenericLabel(CLnodeIter, partLength)
            Loop Until Not CLnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTHoleLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim HLnodeIter As System.Xml.XPath.XPathNodeIterator
        HLnodeIter = pThisWOF.GetHoleLabelIterator(markOpIter)
        If HLnodeIter.Count > 0 Then
            Do
                Call SetLSTGenericLabel(HLnodeIter, partLength)
            Loop Until Not HLnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTIntersectLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim ILnodeIter As System.Xml.XPath.XPathNodeIterator
        ILnodeIter = pThisWOF.GetIntersectLabelIterator(markOpIter)
        If ILnodeIter.Count > 0 Then
            Do
                Call SetLSTGenericLabel(ILnodeIter, partLength)
            Loop Until Not ILnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTPlotMemberLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim PMLnodeIter As System.Xml.XPath.XPathNodeIterator
        PMLnodeIter = pThisWOF.GetPlotMemberLabelIterator(markOpIter)
        If PMLnodeIter.Count > 0 Then
            Do
                Call SetLSTGenericLabel(PMLnodeIter, partLength)
            Loop Until Not PMLnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTUserMemberLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim UELnodeIter As System.Xml.XPath.XPathNodeIterator
        UELnodeIter = pThisWOF.GetUserMemberLabelIterator(markOpIter)
        If UELnodeIter.Count > 0 Then
            Do
                Call SetLSTGenericLabel(UELnodeIter, partLength)
            Loop Until Not UELnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTGenericLabel(ByRef thisLabelIter As System.Xml.XPath.XPathNodeIterator, _
                                   ByVal partLength As Double)
        Dim thisLabel As String
        Dim thisLengthToMark As Double
        ' Label positions arrive in millimetres and, unlike marks, get no offset; 610 mm becomes
        ' 2.00131 feet and is written as 02.001.
        thisLengthToMark = ConvertToFeet(pThisWOF.GetMLLengthToMark(thisLabelIter), UOM.millimeter.Name.ToString)
        thisLabel = pThisWOF.GetMLTextForLabel(thisLabelIter)
        'we want to print the Text for label, in correct sequence, to the _labelMarkArray
        'this will order them according to distance in sequence from 0
        'build the new string to add
        Dim strLabel As String = _cvf.GetConfigValue(Constants.Configs.AlpineLabelDelimiter.Name).Value + _
            _cvf.GetConfigValue(Constants.Configs.AlpineLabelPrefix.Name).Value
        strLabel = strLabel + _cvf.GetConfigValue(Constants.Configs.AlpineLabelLocation.Name).Value + ";"
        ' The 00.000 format pads to at least two integer digits. Since every entry starts with the
        ' same text, the string sort then orders positions under 100 feet by distance.
        strLabel = strLabel + Format(thisLengthToMark, "00.000") + ";" + thisLabel

        ' Labels whose text would run past the end of the board are dropped.
        If CheckLabelPosition(thisLengthToMark, thisLabel, partLength) Then
            _labelMarkArray.Add(strLabel)
        End If
    End Sub
    Private Sub SetLSTSingleMarks(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, _
                                  ByVal partLength As Double)
        Dim SMnodeIter As System.Xml.XPath.XPathNodeIterator
        SMnodeIter = pThisWOF.GetSingleMarkIterator(markOpIter)
        If SMnodeIter.Count > 0 Then
            Do
                SetLSTGenericMark(SMnodeIter, partLength)
            Loop Until Not SMnodeIter.MoveNext
        End If
    End Sub
    Private Sub SetLSTDoubleMarks(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, _
                                  ByVal partLength As Double)
        Dim DMnodeIter As System.Xml.XPath.XPathNodeIterator
        DMnodeIter = pThisWOF.GetDoubleMarkIterator(markOpIter)
        If DMnodeIter.Count > 0 Then
            Do
                SetLSTGenericMark(DMnodeIter, partLength)
            Loop Until Not DMnodeIter.MoveNext
        End If
    End Sub
    'New version to handle single or double marks and all labels
    Private Sub SetLSTGenericMark(ByRef thisMarkIter As System.Xml.XPath.XpathNodeIterator, _
                                    ByVal partLength As Double)
        Dim labelToMark2 As Double
        Dim thisLengthToMark As Double
        ' A non-empty first length means a double mark read from two positions. Otherwise a single
        ' position is read and labelToMark2 stays 0.
        If pThisWOF.GetMLLengthToMark1(thisMarkIter).Length > 0 Then
            thisLengthToMark = ConvertToFeet(pThisWOF.GetMLLengthToMark1(thisMarkIter), UOM.millimeter.Name.ToString)
            labelToMark2 = ConvertToFeet(pThisWOF.GetMLLengthToMark2(thisMarkIter), UOM.millimeter.Name.ToString)
        Else
            thisLengthToMark = ConvertToFeet(pThisWOF.GetMLLengthToMark(thisMarkIter), UOM.millimeter.Name.ToString)
        End If
        'add offset to mark length
        thisLengthToMark = thisLengthToMark + _labelOffset
        'the delimeter and prefix will be used for each line
        Dim thisLine As String = _cvf.GetConfigValue(Constants.Configs.AlpineLabelDelimiter.Name).Value + _
            _cvf.GetConfigValue(Constants.Configs.AlpineLabelPrefix.Name).Value
        'the location will be common also
        thisLine = thisLine + _cvf.GetConfigValue(Constants.Configs.AlpineLabelLocation.Name).Value + ";"
        ' For example, 1524 mm is 5 feet, and with an offset of 0.25 the position is written as
        ' 05.250.
        thisLine = thisLine + Format(thisLengthToMark, "00.000") + ";"
        Dim thisMarkChar As String
        'get the standard mark char and see if we need to write a double mark
        thisMarkChar = _cvf.GetConfigValue(Constants.Configs.AlpineMarkChar.Name).Value
        ' A second position above zero doubles the mark character, which also doubles the width
        ' tested below.
        If labelToMark2 > 0 Then
            'so we need to write the standard mark char again
            thisMarkChar = thisMarkChar + _cvf.GetConfigValue(Constants.Configs.AlpineMarkChar.Name).Value
        End If


        ' The position tested here already includes the offset, so the offset can push a mark near
        ' the end past the limit.
        If CheckLabelPosition(thisLengthToMark, thisMarkChar, partLength) Then
            thisLine = thisLine + thisMarkChar
            _labelMarkArray.Add(thisLine)
        End If
    End Sub

    Private Sub SetLSTDumbTicks(ByVal thisBoardLen As Double)
        Dim i As Integer
        ' Ticks fall at every whole multiple of the frequency up to the board length, so 12.5 feet
        ' at a frequency of 2 gives six ticks, from 02.000 to 12.000. A frequency of 0 makes the
        ' Double division infinite, and CInt then throws.
        Dim NoOfTicks As Integer = CInt(Int(thisBoardLen / CInt(_cvf.GetConfigValue(Constants.Configs.AlpineDumbTickFreq.Name).Value)))
        Dim thisLine As String
        For i = 1 To NoOfTicks
            'the delimeter and prefix will be used for each line
            thisLine = _cvf.GetConfigValue(Constants.Configs.AlpineLabelDelimiter.Name).Value + _
                _cvf.GetConfigValue(Constants.Configs.AlpineLabelPrefix.Name).Value
            'the location will be common also
            thisLine = thisLine + _cvf.GetConfigValue(Constants.Configs.AlpineLabelLocation.Name).Value + ";"
            thisLine = thisLine + Format(i * CInt(_cvf.GetConfigValue(Constants.Configs.AlpineDumbTickFreq.Name).Value), "00.000") + ";" + _
                _cvf.GetConfigValue(Constants.Configs.AlpineDumbTickChar.Name).Value
            ' Ticks bypass CheckLabelPosition, so a tick exactly at the end of the board is kept.
            _labelMarkArray.Add(thisLine)
        Next
    End Sub

    Private Sub SortLSTMarkings()
        ' The sort compares whole strings, so entries at the same position are ordered by their
        ' trailing text.
        _labelMarkArray.Sort()
    End Sub
    Private Sub SetOrderedMarkings()
        Dim i As Integer
        For i = 0 To _labelMarkArray.Count - 1
            ' The test is a strict less-than, so an entry that would bring the total to the
            ' maximum or beyond is skipped, yet a later, shorter entry can still fit. For example,
            ' with a maximum of 20 and 15 characters already used, an entry of 8 is skipped and a
            ' following entry of 4 is added.
            If Len(_thisLabel) + Len(_labelMarkArray(i)) < CInt(_cvf.GetConfigValue(Constants.Configs.AlpineLabelMaxLength.Name).Value) Then
                _thisLabel = _thisLabel & _labelMarkArray(i)
            End If
        Next
    End Sub
    Private Function CheckLabelPosition(ByVal lengthMeas As Double, _
                                     ByVal labelText As String, _
                                     ByVal partLength As Double) As Boolean

        ' Each character takes its width plus its spacing, in the same units as the position.
        Dim thisCharLength As Double = CDbl(_cvf.GetConfigValue(Constants.Configs.AlpineLabelCharWidth.Name).Value) + _
            CDbl(_cvf.GetConfigValue(Constants.Configs.AlpineLabelCharSpacing.Name).Value)
        ' Width 0.05 and spacing 0.01 give 0.06 per character, so the text A12 at 11.9 on a
        ' 12-foot board ends at 12.08 and is rejected. An exact fit is rejected too.
        If lengthMeas + (labelText.Length * thisCharLength) < partLength Then
            Return True
        End If
        Return False
    End Function
    Private Function ConvertToFeet(ByVal strMeasure As String, ByVal thisUOM As String) As Double
        ' Every distance in this class is converted to feet here, so positions and board length
        ' are compared in one unit.
        Return UnitConversion.GetInstance.Convert( _
        strMeasure, thisUOM, UOM.feet.Name.ToString, BAD_DOUBLE)
    End Function
End Class
