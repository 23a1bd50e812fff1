' Builds Alpine saw output from optimizer results. WriteFiles loads the label offset, kerf and
' trim settings, then writes the SUP, CUT and PRE outputs for each result, in that order.
' SetPREFileData turns one material-list node into one PRE line. To do so it resets the shared
' label buffers and gathers marks and labels from the part's marking operations, plus evenly
' spaced ticks. It then sorts them by their zero-padded position text and joins as many as fit the
' configured label length. Finished lines build up in the class-level string builder.
#Region " imports "

Imports System.IO
Imports System.Text
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM
Imports MimeRia.Infrastructure.Interface.Constants

#End Region

#Region " Class Comments "

'============================================================================================='
' Class AlpineOptimizedFormatter: Alpine SAW file formatter.
' The class concentrates on formatting, not data access.
' INTERFACE: SawFileFormatterBase
'============================================================================================='

#End Region

Partial Public Class AlpineOptimizedFormatter : Inherits AlpineLSTFormatter

    ''' <summary>
    ''' Passed as the last argument of every unit conversion here; because it is negative, a second
    ''' mark position equal to it fails SetPREGenericMark's greater-than-zero test and counts as no
    ''' second mark.
    ''' </summary>
    Private Const BAD_DOUBLE As Double = -1

#Region " Member Variables "
    ''' <summary>
    ''' Optimizer results given to WriteFiles; read with indexes starting at 1, as VB Collections
    ''' are.
    ''' </summary>
    Private _thisCollection As Collection
    Private _totalQuantity As Integer = 0
    Private pThisWOF As WorkOrderFacade = WorkOrderFacade.GetInstance()
    ''' <summary>
    ''' Receives finished PRE lines; SetPREFileData appends without clearing, so each call adds one
    ''' more CRLF-terminated line.
    ''' </summary>
    Private _thisString As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Joined label and mark text for the current part; reset at the start of each SetPREFileData
    ''' call.
    ''' </summary>
    Private _thisLabel As String
    ''' <summary>
    ''' Feet added to every mark position, but not to labels or ticks, before the mark is formatted
    ''' and checked against the part length.
    ''' </summary>
    Private _labelOffset As Double
    Private _sawKerf As Double
    Private _trimCut As Double
    ''' <summary>
    ''' Entries for the current part, each in the form delimiter+prefix+location;position;text,
    ''' sorted before they are joined.
    ''' </summary>
    Private _labelMarkArray As ArrayList = New ArrayList
    Private _cvf As ConfigValueFacade = ConfigValueFacade.GetInstance()
#End Region

    Protected Sub New()

    End Sub

    '--------------------------------------------------------------------------------------------
    ' Creates an AlpineOptimizedFormatter object
    '--------------------------------------------------------------------------------------------
    Public Shared Function GetInstance() As AlpineOptimizedFormatter
        ' Each call returns a new formatter, so buffers and loaded settings belong to that
        ' instance alone.
        Return New AlpineOptimizedFormatter
    End Function

    '--------------------------------------------------------------------------------------------
    ' Writes the Alpine files.
    '--------------------------------------------------------------------------------------------
    Public Overrides Function WriteFiles(ByVal recipeResultsCollection As Collection, ByVal WOnodeIter As System.Xml.XPath.XPathNodeIterator) As String

        'Get configuration parameters for Alpine here, so that the diff
        'parameters can apply to each output file later if needed..
        GetAlpineParms()

        _thisCollection = recipeResultsCollection

        Dim CollectionCount As Integer

        ' Runs from 1 to Count because Collection is 1-based; each result gets its SUP, CUT and
        ' PRE writers in that order with the same work-order iterator.
        For CollectionCount = 1 To _thisCollection.Count
            WriteSUPFile(CollectionCount, WOnodeIter)
            WriteCUTFile(CollectionCount, WOnodeIter)
            WritePREFile(CollectionCount, WOnodeIter)
        Next

        ' A non-empty run returns a fixed summary string instead of a file name; an empty
        ' collection returns Nothing.
        If _thisCollection.Count > 0 Then Return "Multiple Alpine Files"

        Return Nothing

    End Function

    ''' <summary>
    ''' Reads the three settings once per WriteFiles call and converts each to Double, so
    ''' configuration changes take effect on the next run.
    ''' </summary>
    Private Sub GetAlpineParms()
        Dim ConfigFacade As ConfigValueFacade = _
            ConfigValueFacade.GetInstance()

        _labelOffset = CType(ConfigFacade.GetConfigValue(Configs.AlpineLabelOffset.Description).Value, Double)
        _sawKerf = CType(ConfigFacade.GetConfigValue(Configs.AlpineSawKerf.Description).Value, Double)
        _trimCut = CType(ConfigFacade.GetConfigValue(Configs.AlpineTrimCut.Description).Value, Double)

    End Sub

    ''' <summary>
    ''' Produces quantity,1,length,name,label,costcode,0,1 for the part at MLnodeIter; for example,
    ''' a 126-inch part is written with length 10.500000.
    ''' </summary>
    Private Sub SetPREFileData(ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator)
        Dim thisQuantity As Integer
        Dim thisPartLength As String
        Dim thisMemberName As String

        _thisLabel = ""
        _labelMarkArray.Clear()

        ' Quantity is always 1; the string "1" is converted back to Integer.
        thisQuantity = CType(1, String)
        ' Length in feet is rounded to 6 decimals, and that rounded text, parsed back to Double,
        ' is the part length used by every position check below.
        thisPartLength = FormatNumber(ConvertToFeet( _
            pThisWOF.GetMLDecimalLength(MLnodeIter), _
            pThisWOF.GetMLUnitOfMeasurement(MLnodeIter)), 6)
        ' Plot label is right-aligned in an 8-character field.
        thisMemberName = RSet(pThisWOF.GetMLPlotLabel(MLnodeIter), 8)

        ' Order matters: all entries must be collected before sorting, and SetOrderedMarkings
        ' reads only the sorted list.
        SetPREMarkings(MLnodeIter, CType(thisPartLength, Double))
        SetPREDumbTicks(CType(thisPartLength, Double))
        SortPREMarkings()
        SetOrderedMarkings()

        'Now ready to write.
        _thisString.Append(thisQuantity)
        _thisString.Append(",1,")
        _thisString.Append(thisPartLength)
        _thisString.Append(",")
        _thisString.Append(thisMemberName)
        _thisString.Append(",")
        _thisString.Append(_thisLabel)
        _thisString.Append(",")
        _thisString.Append(_cvf.GetConfigValue(Configs.AlpineCostCode.Description).Value)
        _thisString.Append(",0,1")
        _thisString.Append(ControlChars.CrLf)

    End Sub

    ''' <summary>
    ''' Runs every marking collector for the iterator's current operation and then for each later
    ''' one; the collectors' order does not change the output because entries are sorted afterwards.
    ''' With no operations, only ticks remain.
    ''' </summary>
    Private Sub SetPREMarkings(ByRef MLnodeIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim markOpIter As System.Xml.XPath.XPathNodeIterator

        markOpIter = pThisWOF.GetMarkingOperationsIterator(MLnodeIter)

        If markOpIter.Count > 0 Then
            Do
                SetPRESingleMarks(markOpIter, partLength)
                SetPREDoubleMarks(markOpIter, partLength)
                SetPRECartingLabels(markOpIter, partLength)
                SetPREPlotMemberLabels(markOpIter, partLength)
                SetPREUserMemberLabels(markOpIter, partLength)
                SetPREHoleLabels(markOpIter, partLength)
                SetPREIntersectLabels(markOpIter, partLength)
                SetPREAccessoryLabels(markOpIter, partLength)
            Loop While markOpIter.MoveNext
        End If
    End Sub

    ''' <summary>
    ''' Like the other label collectors, each label node found here becomes at most one entry
    ''' through SetPREGenericLabel.
    ''' </summary>
    Private Sub SetPREAccessoryLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim labelIter As System.Xml.XPath.XPathNodeIterator

        labelIter = pThisWOF.GetAccessoryLabelIterator(markOpIter)

        If labelIter.Count > 0 Then
            Do
                SetPREGenericLabel(labelIter, partLength)
            Loop While labelIter.MoveNext
        End If
    End Sub

    Private Sub SetPRECartingLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim labelIter As System.Xml.XPath.XPathNodeIterator

        labelIter = pThisWOF.GetCartingLabelIterator(markOpIter)

        If labelIter.Count > 0 Then
            Do
                SetPREGenericLabel(labelIter, partLength)
            Loop While labelIter.MoveNext
        End If
    End Sub

    Private Sub SetPREHoleLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim labelIter As System.Xml.XPath.XPathNodeIterator

        labelIter = pThisWOF.GetHoleLabelIterator(markOpIter)

        If labelIter.Count > 0 Then
            Do
                SetPREGenericLabel(labelIter, partLength)
            Loop While labelIter.MoveNext
        End If
    End Sub

    Private Sub SetPREIntersectLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim labelIter As System.Xml.XPath.XPathNodeIterator

        labelIter = pThisWOF.GetIntersectLabelIterator(markOpIter)

        If labelIter.Count > 0 Then
            Do
                SetPREGenericLabel(labelIter, partLength)
            Loop While labelIter.MoveNext
        End If
    End Sub

    Private Sub SetPREPlotMemberLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim labelIter As System.Xml.XPath.XPathNodeIterator

        labelIter = pThisWOF.GetPlotMemberLabelIterator(markOpIter)

        If labelIter.Count > 0 Then
            Do
                SetPREGenericLabel(labelIter, partLength)
            Loop While labelIter.MoveNext
        End If
    End Sub

    Private Sub SetPREUserMemberLabels(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim labelIter As System.Xml.XPath.XPathNodeIterator

        labelIter = pThisWOF.GetUserMemberLabelIterator(markOpIter)

        If labelIter.Count > 0 Then
            Do
                SetPREGenericLabel(labelIter, partLength)
            Loop While labelIter.MoveNext
        End If
    End Sub

    ''' <summary>
    ''' Label positions arrive in millimetres and are converted to feet with no offset added; for
    ''' example, 3048 mm becomes 10, written as 10.000. The entry is kept only if its text ends
    ''' inside the part.
    ''' </summary>
    Private Sub SetPREGenericLabel(ByRef thisLabelIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)

        Dim thisLabel As Double
        Dim thisLabelText As String

        thisLabel = ConvertToFeet(pThisWOF.GetMLLengthToMark(thisLabelIter), UOM.millimeter.Description.ToString)
        thisLabelText = pThisWOF.GetMLTextForLabel(thisLabelIter)

        Dim thisLabelString As String
        thisLabelString = _cvf.GetConfigValue(Configs.AlpineLabelDelimiter.Description).Value + _cvf.GetConfigValue(Configs.AlpineLabelPrefix.Description).Value
        thisLabelString = thisLabelString + _cvf.GetConfigValue(Configs.AlpineLabelLocation.Description).Value + ";"
        ' The 00.000 format pads to two integer digits, so sorting the strings also puts positions
        ' under 100 in numeric order: 02.000 sorts before 10.000, while 2.000 would not.
        thisLabelString = thisLabelString + Format(thisLabel, "00.000") + ";"

        If CheckLabelPosition(thisLabel, thisLabelText, partLength) Then
            thisLabelString = thisLabelString + thisLabelText
            _labelMarkArray.Add(thisLabelString)
        End If
    End Sub

    ''' <summary>
    ''' Single and double marks share SetPREGenericMark, which tells them apart by whether a
    ''' first-of-two position is present.
    ''' </summary>
    Private Sub SetPRESingleMarks(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim singleMarkIter As System.Xml.XPath.XPathNodeIterator

        singleMarkIter = pThisWOF.GetSingleMarkIterator(markOpIter)

        If singleMarkIter.Count > 0 Then
            Do
                SetPREGenericMark(singleMarkIter, partLength)
            Loop While singleMarkIter.MoveNext
        End If

    End Sub

    Private Sub SetPREDoubleMarks(ByRef markOpIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim doubleMarkIter As System.Xml.XPath.XPathNodeIterator

        doubleMarkIter = pThisWOF.GetDoubleMarkIterator(markOpIter)

        If doubleMarkIter.Count > 0 Then
            Do
                SetPREGenericMark(doubleMarkIter, partLength)
            Loop While doubleMarkIter.MoveNext

        End If
    End Sub

    Private Sub SetPREGenericMark(ByRef thisMarkIter As System.Xml.XPath.XPathNodeIterator, ByVal partLength As Double)
        Dim thisMark As Double
        Dim secndMark As Double

        ' A non-empty first-of-two position means a double mark, and both positions are read;
        ' otherwise only the single position is read and secndMark stays 0.
        If pThisWOF.GetMLLengthToMark1(thisMarkIter).Length > 0 Then
            thisMark = ConvertToFeet(pThisWOF.GetMLLengthToMark1(thisMarkIter), UOM.millimeter.Description.ToString)
            secndMark = ConvertToFeet(pThisWOF.GetMLLengthToMark2(thisMarkIter), UOM.millimeter.Description.ToString)
        Else
            thisMark = ConvertToFeet(pThisWOF.GetMLLengthToMark(thisMarkIter), UOM.millimeter.Description.ToString)
        End If

        'This offset is added since the ShopProgram considers the length measurement from the end of
        'the plate rather than from the start (request 5/20/09)
        thisMark = thisMark + _labelOffset
        Dim thisMarkString As String
        thisMarkString = _cvf.GetConfigValue(Configs.AlpineLabelDelimiter.Description).Value + _cvf.GetConfigValue(Configs.AlpineLabelPrefix.Description).Value
        thisMarkString = thisMarkString + _cvf.GetConfigValue(Configs.AlpineLabelLocation.Description).Value + ";"
        thisMarkString = thisMarkString + Format(thisMark, "00.000") + ";"

        Dim markDescString As String
        markDescString = _cvf.GetConfigValue(Configs.AlpineMarkChar.Description).Value
        ' Only the first position is written; a positive second position just writes the
        ' configured mark character twice, and the fit check then counts two characters.
        If secndMark > 0 Then
            markDescString = markDescString & _cvf.GetConfigValue(Configs.AlpineMarkChar.Description).Value
        End If

        If CheckLabelPosition(thisMark, markDescString, partLength) Then
            thisMarkString = thisMarkString + markDescString
            _labelMarkArray.Add(thisMarkString)
        End If
    End Sub

    ''' <summary>
    ''' Adds ticks every AlpineDumbTickFreq feet, with the frequency rounded to a whole number, up
    ''' to the part length: 10.5 ft at frequency 2 gives Int(5.25) = 5 ticks, from 02.000 to 10.000.
    ''' Ticks skip the fit check and the offset. A frequency of 0 makes the quotient Infinity, which
    ''' the Integer conversion rejects with an overflow.
    ''' </summary>
    Private Sub SetPREDumbTicks(ByVal thisBoardLen As Double)
        Dim thisTickString As String

        Dim TickCount As Integer = CType(Int(thisBoardLen / CType(_cvf.GetConfigValue(Configs.AlpineDumbTickFreq.Description).Value, Integer)), Integer)
        Dim TickIntervalCount As Integer

        For TickIntervalCount = 1 To TickCount
            thisTickString = _cvf.GetConfigValue(Configs.AlpineLabelDelimiter.Description).Value + _cvf.GetConfigValue(Configs.AlpineLabelPrefix.Description).Value
            thisTickString = thisTickString + _cvf.GetConfigValue(Configs.AlpineLabelLocation.Description).Value + ";"
            thisTickString = thisTickString + Format(TickIntervalCount * CType(_cvf.GetConfigValue(Configs.AlpineDumbTickFreq.Description).Value, Integer), "00.000") + ";" + _
            _cvf.GetConfigValue(Configs.AlpineDumbTickChar.Description).Value
            _labelMarkArray.Add(thisTickString)
        Next TickIntervalCount
    End Sub


    ''' <summary>
    ''' Plain string sort; every entry starts with the same delimiter, prefix and location, so the
    ''' padded position text decides the order, with the text after it breaking ties.
    ''' </summary>
    Private Sub SortPREMarkings()
        _labelMarkArray.Sort()
    End Sub

    ''' <summary>
    ''' Adds sorted entries while the running length stays strictly below AlpineLabelMaxLength. An
    ''' entry that doesn't fit is skipped, but later, shorter ones may still be added. With a
    ''' maximum of 40, 30 characters so far and a 10-character entry, 40 is not less than 40, so
    ''' that entry is skipped.
    ''' </summary>
    Private Sub SetOrderedMarkings()
        Dim labelMarkCount As Integer

        For labelMarkCount = 0 To _labelMarkArray.Count - 1
            If Len(_thisLabel) + Len(_labelMarkArray.Item(labelMarkCount)) < CType(_cvf.GetConfigValue(Configs.AlpineLabelMaxLength.Description).Value, Integer) Then
                _thisLabel = _thisLabel & _labelMarkArray.Item(labelMarkCount)
            End If
        Next labelMarkCount
    End Sub

    ''' <summary>
    ''' True when the text, at label character width plus spacing per character, ends strictly
    ''' before the part end. At 9.0 ft with 4 characters at 0.1+0.05 ft, 9.0+0.6 = 9.6 &lt; 10 ft is
    ''' accepted, while at 9.5 ft the text reaches 10.1 and is rejected. Empty text needs only
    ''' lengthMeas &lt; partLength.
    ''' </summary>
    Private Function CheckLabelPosition(ByVal lengthMeas As Double, ByVal labelText As String, ByVal partLength As Double) As Boolean
        Dim LabelCharWidth As Double = CType(_cvf.GetConfigValue(Configs.AlpineLabelCharWidth.Description).Value, Double) + _
        CType(_cvf.GetConfigValue(Configs.AlpineLabelCharSpacing.Description).Value, Double)

        If lengthMeas + labelText.Length * LabelCharWidth < partLength Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Converts strMeasure from the named unit to feet through UnitConversion, passing BAD_DOUBLE
    ''' as the final argument.
    ''' </summary>
    Private Function ConvertToFeet(ByVal strMeasure As String, ByVal UOM As String) As Double
        Dim thisUnitConversion As UnitConversion

        thisUnitConversion = UnitConversion.GetInstance()

        Return thisUnitConversion.Convert(strMeasure, UOM, MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.feet.Description.ToString, BAD_DOUBLE)
    End Function


End Class
