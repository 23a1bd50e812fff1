Imports System.IO
Imports System.Text
Imports System.Xml.XPath
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface
Imports MimeRia.Infrastructure.bribeLioSharedServices.UOM

''' <summary>
''' Provide a class to do the conversion from Rough Order to a Sawfile in 
''' the specific Hundegger BVN format
''' </summary>
''' <remarks>This needs more explanation!  I know it takes in Rough Order and outputs a sawfile that the Hundegger Machine can read, in the Hundegger format.  Why is this class needed?  Where is it used?  What process calls it, and at what stage?</remarks>
Public Class HundeggerBVNFormatter
       Inherits SawFileFormatterBase

#Region "Private Instance Variables"
       ''' <summary>
       ''' The writer is opened per WriteFiles call and closed in its Finally block. Every record
       ''' writer uses it, so they must only run while WriteFiles has it open.
       ''' </summary>
       Private _streamWriter As StreamWriter
#End Region

#Region "This needs explanation"
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileLine1
           ''' <summary>
           ''' The title record is 4+20+3+9+9+55 = 100 characters. VBFixedString is honoured only
           ''' by the VB file functions, not by assignment or concatenation, so every field must be
           ''' padded to its width by hand or the later columns shift.
           ''' </summary>
           <VBFixedString(4)> Dim filler1 As String
           <VBFixedString(20)> Dim jobFilename As String
           <VBFixedString(3)> Dim filler2 As String
           <VBFixedString(9)> Dim productionDate As String
           <VBFixedString(9)> Dim drafter As String
           <VBFixedString(55)> Dim internalPurpose As String
       End Structure
       '<summary>This needs explanation. What is the structure of this record?</summary>
       Public Structure StructSawFilePartLine1
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(20)> Dim partName As String
           <VBFixedString(42)> Dim filler2 As String
           <VBFixedString(30)> Dim comment As String
       End Structure
       '<summary>This needs explanation. What is the structure of this record?</summary>
       Public Structure StructSawFilePartLine2
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(11)> Dim filler1 As String
           <VBFixedString(6)> Dim qty As String
           <VBFixedString(2)> Dim filler2 As String
           <VBFixedString(6)> Dim numberProcessed As String
           <VBFixedString(2)> Dim filler3 As String
           <VBFixedString(6)> Dim widthThick As String
           <VBFixedString(2)> Dim filler4 As String
           <VBFixedString(6)> Dim heightDepth As String
           <VBFixedString(2)> Dim filler5 As String
           <VBFixedString(6)> Dim length As String
           <VBFixedString(45)> Dim filler6 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileEndCutLine
           ''' <summary>
           ''' The end cut record is 6+1+4+1+2+1, then ten 8-character parameters (80), then 1+3+1,
           ''' giving 100 characters. Lengths are in tenths of a millimetre and angles in tenths of
           ''' a degree.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim referenceSide As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1length As String
           <VBFixedString(8)> Dim P2distanceFromFence As String
           <VBFixedString(8)> Dim P3distanceFromTableSurface As String
           <VBFixedString(8)> Dim P4cutAngle As String
           <VBFixedString(8)> Dim P5bevelAngle As String
           <VBFixedString(8)> Dim P6 As String
           <VBFixedString(8)> Dim P7 As String
           <VBFixedString(8)> Dim P8 As String
           <VBFixedString(8)> Dim P9 As String
           <VBFixedString(8)> Dim P10 As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(3)> Dim P11 As String
           <VBFixedString(1)> Dim filler5 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileMemberLabelLine
           ''' <summary>
           ''' The member label record is 100 characters. P7 holds 20 characters of text, followed
           ''' by 12 filler characters and the 3-character P11 direction.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim memberFace As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1labelLocation As String
           <VBFixedString(8)> Dim P2textHeight As String
           <VBFixedString(8)> Dim P3scribing As String
           <VBFixedString(8)> Dim P4doubleMarkDistance As String
           <VBFixedString(8)> Dim P5placement As String
           <VBFixedString(8)> Dim P6textDirection As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(20)> Dim P7memberLabel As String
           <VBFixedString(12)> Dim filler5 As String
           <VBFixedString(3)> Dim P11TextDirection As String
           <VBFixedString(1)> Dim filler6 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileMemberLabelLine2
           ''' <summary>
           ''' This has the same layout as the member label and is used only for the optional
           ''' second label.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim memberFace As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1labelLocation As String
           <VBFixedString(8)> Dim P2textHeight As String
           <VBFixedString(8)> Dim P3scribing As String
           <VBFixedString(8)> Dim P4doubleMarkDistance As String
           <VBFixedString(8)> Dim P5placement As String
           <VBFixedString(8)> Dim P6textDirection As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(20)> Dim P7memberLabel As String
           <VBFixedString(12)> Dim filler5 As String
           <VBFixedString(3)> Dim P11TextDirection As String
           <VBFixedString(1)> Dim filler6 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileRoundCutLine
           ''' <summary>
           ''' The round cut record has the same 100-character frame as the end cut line. P4
           ''' carries the diameter and P5 the depth.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim referenceSide As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1distanceAlongTheJoist As String
           <VBFixedString(8)> Dim P2distanceFromTopOfJoist As String
           <VBFixedString(8)> Dim P3 As String
           <VBFixedString(8)> Dim P4holeDiameter As String
           <VBFixedString(8)> Dim P5depth As String
           <VBFixedString(8)> Dim P6 As String
           <VBFixedString(8)> Dim P7 As String
           <VBFixedString(8)> Dim P8 As String
           <VBFixedString(8)> Dim P9 As String
           <VBFixedString(8)> Dim P10 As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(3)> Dim P11 As String
           <VBFixedString(1)> Dim filler5 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileRectangularCutLine
           ''' <summary>
           ''' The rectangular cut record has the same 100-character frame. P4 and P5 carry the
           ''' hole size, and P6 and P7 carry the part width.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim referenceSide As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1distanceAlongTheJoist As String
           <VBFixedString(8)> Dim P2distanceFromTopOfJoist As String
           <VBFixedString(8)> Dim P3 As String
           <VBFixedString(8)> Dim P4lengthOfHole As String
           <VBFixedString(8)> Dim P5widthOfHole As String
           <VBFixedString(8)> Dim P6widthThick As String
           <VBFixedString(8)> Dim P7widthThick As String
           <VBFixedString(8)> Dim P8 As String
           <VBFixedString(8)> Dim P9 As String
           <VBFixedString(8)> Dim P10 As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(3)> Dim P11 As String
           <VBFixedString(1)> Dim filler5 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileSimpleLabelLine
           ''' <summary>
           ''' The simple label record has the same layout as the member label, with P1 as the mark
           ''' position.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim memberFace As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1lengthToMark As String
           <VBFixedString(8)> Dim P2textHeight As String
           <VBFixedString(8)> Dim P3scribing As String
           <VBFixedString(8)> Dim P4doubleMarkDistance As String
           <VBFixedString(8)> Dim P5placement As String
           <VBFixedString(8)> Dim P6textDirection As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(20)> Dim P7textForLabel As String
           <VBFixedString(12)> Dim filler5 As String
           <VBFixedString(3)> Dim P11TextDirection As String
           <VBFixedString(1)> Dim filler6 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileDoubleMarkLine
           ''' <summary>
           ''' The double mark record carries its two positions in P1 and P4.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim memberFace As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1lengthToMark1 As String
           <VBFixedString(8)> Dim P2 As String
           <VBFixedString(8)> Dim P3 As String
           <VBFixedString(8)> Dim P4lengthToMark2 As String
           <VBFixedString(8)> Dim P5 As String
           <VBFixedString(8)> Dim P6 As String
           <VBFixedString(8)> Dim P7 As String
           <VBFixedString(8)> Dim P8 As String
           <VBFixedString(8)> Dim P9 As String
           <VBFixedString(8)> Dim P10 As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(3)> Dim P11 As String
           <VBFixedString(1)> Dim filler5 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileSingleMarkLine
           ''' <summary>
           ''' The single mark record carries one position in P1.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim memberFace As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1lengthToMark As String
           <VBFixedString(8)> Dim P2 As String
           <VBFixedString(8)> Dim P3 As String
           <VBFixedString(8)> Dim P4 As String
           <VBFixedString(8)> Dim P5 As String
           <VBFixedString(8)> Dim P6 As String
           <VBFixedString(8)> Dim P7 As String
           <VBFixedString(8)> Dim P8 As String
           <VBFixedString(8)> Dim P9 As String
           <VBFixedString(8)> Dim P10 As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(3)> Dim P11 As String
           <VBFixedString(1)> Dim filler5 As String
       End Structure
       '<summary>This needs explanation.  What is the structure of this record?</summary>
       Public Structure StructSawFileJustifiedLabelLine
           ''' <summary>
           ''' The justified label record has the same layout as the simple label. P6 takes the
           ''' justification.
           ''' </summary>
           <VBFixedString(6)> Dim partNumber As String
           <VBFixedString(1)> Dim filler1 As String
           <VBFixedString(4)> Dim operationID As String
           <VBFixedString(1)> Dim filler2 As String
           <VBFixedString(2)> Dim memberFace As String
           <VBFixedString(1)> Dim filler3 As String
           <VBFixedString(8)> Dim P1lengthToMark As String
           <VBFixedString(8)> Dim P2textHeight As String
           <VBFixedString(8)> Dim P3scribing As String
           <VBFixedString(8)> Dim P4doubleMarkDistance As String
           <VBFixedString(8)> Dim P5placement As String
           <VBFixedString(8)> Dim P6textDirection As String
           <VBFixedString(1)> Dim filler4 As String
           <VBFixedString(20)> Dim P7textForLabel As String
           <VBFixedString(12)> Dim filler5 As String
           <VBFixedString(3)> Dim P11TextDirection As String
           <VBFixedString(1)> Dim filler6 As String
       End Structure

#End Region

#Region "Constants"
       '<summary>This value needs an explanation.</summary>
	Private Const TEMP_THICK As String = "-1"
       '<summary>This value needs an explanation.</summary>
       Private Const TEMP_DEPTH As String = "-1"
       '<summary>This value needs an explantion.</summary>
       Private Const NON_CUTTABLE_COLUMN_WIDTH As Integer = 20
#End Region

#Region "This needs comments"

	'bug test variables for comments
	Private writeTestComments As Boolean
	Private testComment As String

	''' <summary>
	''' Holds the unit from the most recent part that had a unitOfMeasurement node. A part
	''' without that node converts its dimensions in the previous part's unit. Before any part
	''' sets it, the value is Nothing.
	''' </summary>
	Private pUOM As String
	''' <summary>
	''' Six-character text of the current part number, read by every record writer for the part.
	''' </summary>
	Private partNumber As String
       'This needs to be set to 1 and should have an explanation.
	Private intPartNumber As Integer = 1
	Private partName As String
	''' <summary>
	''' Part length in tenths, already right-aligned to six characters.
	''' </summary>
	Private strLength As String
	Private lastThick As Double		'This field should have an explanation

	Private aStr As String

	''' <summary>
	''' A new record object is created for each line written, so no value carries over from the
	''' previous record.
	''' </summary>
	Private sfline1 As SawFileLine1
	Private sfpartline1 As SawFilePartLine1
	Private sfpartline2 As SawFilePartLine2
	Private sfendcutline As SawFileEndCutLine
	Private sfmemberlabelline As SawFileMemberLabelLine
	Private sfmemberlabelline2 As SawFileMemberLabelLine2
	Private sfroundcutline As SawFileRoundCutLine
	Private sfrectangularcutline As SawFileRectangularCutLine
	Private sfsimplelabelline As SawFileSimpleLabelLine
	Private sfdoublemarkline As SawFileDoubleMarkLine
	Private sfsinglemarkline As SawFileSingleMarkLine
	Private sfjustifiedlabelline As SawFileJustifiedLabelLine

#End Region

#Region "Constructor"
       '<summary>This needs to be documented.  What does it do and why is it is marked Private.  Most of the time 
       'documentation is located in the ShareSvcIface interface (the base interface). 
       '</summary>
       '<remarks>This needs explanation.  Please document with complete sentences.</remarks>
       Private Sub New()

	End Sub 'New
#End Region

#Region "Public Methods"
       '<summary>This needs to be documented.  What does it do and why is it a Public Shared method.</summary>
	Public Shared Function GetInstance() As HundeggerBVNFormatter
		' Each call returns a new instance with the part counter starting at 1. All per-part
		' state lives in fields, so one instance must not run two WriteFiles calls at the same
		' time.
		Return New HundeggerBVNFormatter
	End Function 'GetInstance
#End Region

#Region "Overrides"
       '<summary>This needs to be documented.  Why are we overriding this base method and what does it do?</summary>
	Public Overrides Function WriteFiles(ByVal recipeResultsCollection As Collection, ByVal WOnodeIter As XPathNodeIterator) As String
		' A Nothing collection returns before any file is opened.
		If recipeResultsCollection Is Nothing Then Return Nothing

		Dim woFac As WorkOrderFacade
		Dim wName As String
		Dim MLnodeIter As XPathNodeIterator

		' Any exception returns Nothing, but the lines written before the failure stay in the
		' file on disk.
		Try
			'create the saw file
			'get the name of the workorder
			woFac = WorkOrderFacade.GetInstance
			wName = woFac.GetWOName(WOnodeIter)

			'create a stringbuilder to build the file name
			Dim sb As New StringBuilder
			' No separator is added between the directory and the name, so the directory text
			' must end with one.
			sb.Append(OutputDirectory.GetInstance.FinalDirectory) 'get property to specify subdirectory for output sawfiles
			sb.Append(OutputDirectory.GetInstance.ReplaceSpecialChars(wName))

			' The extension is appended as it stands, with nothing inserted between it and the
			' name.
			sb.Append(CStr(AppConfig.GetInstance.SawFile.Item("SawFilenameExtension")))
			'create a new stream

			_streamWriter = New System.IO.StreamWriter(sb.ToString())

			'write the production order title line
			Me.WriteProdOrderLine(GetTitle(woFac.GetProductionDate))

			'run through the material list detail
			MLnodeIter = woFac.GetMaterialListDetailIterator(WOnodeIter)
			' The body runs once before MoveNext is first called, so the first pass handles
			' whatever node Current points at when the iterator is handed over. Turning this
			' into a pre-tested loop changes which parts are written. Nothing is written when the
			' iterator has no entries.
			If MLnodeIter.Count > 0 Then
			Do
				'create the part/member line 1 (see Hundegger BNV format file)
				Me.processMaterialListDetail(MLnodeIter, wName)
			Loop While MLnodeIter.MoveNext 'uses XPathNodeIter to get material list parts
			End If

			'write the terminating production order cut line
			Me.WriteProdOrderLine(String.Empty)

			'return the name of the file that was written
			Return sb.ToString
		Catch e As Exception
			Return Nothing
		Finally
			' Finally also runs on success, and closing the writer flushes buffered lines to
			' the file.
			If Not _streamWriter Is Nothing Then
				_streamWriter.Close()
			End If
		End Try

	End Function 'WriteFiles
#End Region

#Region "Protected Methods"
       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Function GetTitle(ByVal productionDate As String) As String
		Dim titleLine As New SawFileLine1
		titleLine.s.jobFilename = _
		  ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.ProductionName.Description).Value.PadRight(NON_CUTTABLE_COLUMN_WIDTH, " ")
		' Padding first and then cutting leaves exactly 20 characters for any name length; a
		' 25-character name loses its last 5.
		If titleLine.s.jobFilename.Length > NON_CUTTABLE_COLUMN_WIDTH Then
			titleLine.s.jobFilename = titleLine.s.jobFilename.Substring(0, NON_CUTTABLE_COLUMN_WIDTH)
		End If

		' The date is padded but not cut, so it must be 9 characters or fewer to keep the
		' columns in place.
		titleLine.s.productionDate = productionDate.PadRight(9, " ")
		titleLine.s.drafter = _
			ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.Drafter.Description).Value.PadRight(9, " ")
		' The drafter field follows the same rule: pad then cut, so it is always 9 characters.
		If titleLine.s.drafter.Length > 9 Then titleLine.s.drafter = titleLine.s.drafter.Substring(0, 9)
		' This fixed text is written unchanged into every title line and padded to the
		' 55-character field.
		titleLine.s.internalPurpose = "     1562        0       12        0       63".PadRight(55, " ")
		Return titleLine.ToString()

	End Function 'GetTitle

#End Region

#Region "Private Methods"
       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub WriteProdOrderLine(ByRef s As String)
           ' Every record ends with Environment.NewLine, so each record is one line of the file.
           _streamWriter.Write(s & _
             System.Environment.NewLine)
	End Sub 'WriteProdOrderLine

       '<summary> This needs to be documented.  What does is do and why is it a Private Method?</summary>
    '<remarks>Please describe:  It's unclear how this procedure process the Material List Detail.</remarks>
       '<returns>Success status</returns>
       Private Function processMaterialListDetail(ByRef MLnodeIter As XPathNodeIterator, ByVal thisWOName As String) As Boolean
		'create the part/member line 1 (see Hundegger BNV format file)

		Dim pCnt As Integer
		Dim jobName As String = Nothing
		Dim tNodeIter As XPathNodeIterator
		Dim siteName As String = Nothing

		sfpartline1 = New SawFilePartLine1
		' For example, part 1 becomes "000001". Every record written for this part reads the
		' partNumber field, not the counter.
		partNumber = CStr(intPartNumber).PadLeft(6, "0")
		sfpartline1.s.partNumber = partNumber

		' The counter moves on only after the text is formatted, so the next part gets 2.
		' Numbering continues if WriteFiles runs again on the same instance.
		intPartNumber += 1

		' SelectDescendants looks at every descendant element with that name, not only direct
		' children, and the first one in document order is used. This applies to every lookup
		' on MLnodeIter.Current in this method.
		tNodeIter = MLnodeIter.Current.SelectDescendants("plotLabel", "", False)
		If tNodeIter.MoveNext Then
			partName = tNodeIter.Current.Value
		Else
			' This placeholder also becomes the member label text below.
			partName = "no plotLabel"
		End If
		sfpartline1.s.partName = partName.PadRight(NON_CUTTABLE_COLUMN_WIDTH, " ")
		If sfpartline1.s.partName.Length > NON_CUTTABLE_COLUMN_WIDTH Then sfpartline1.s.partName = sfpartline1.s.partName.Substring(0, NON_CUTTABLE_COLUMN_WIDTH)

		tNodeIter = MLnodeIter.Current.SelectDescendants("comment", "", False)
		If tNodeIter.MoveNext Then
			sfpartline1.s.comment = tNodeIter.Current.Value.PadRight(SawFilePartLine1.COMMENT_LENGTH, " ")
		Else
			sfpartline1.s.comment = "no comment".PadRight(SawFilePartLine1.COMMENT_LENGTH, " ")
		End If
		testComment = "part line 1"

		Me.WriteProdOrderLine(sfpartline1.ToString)


           'What is this part line and when is it created?
		'create the part line 2 (see Hundegger BNV format file)
		sfpartline2 = New SawFilePartLine2
		sfpartline2.s.partNumber = partNumber

		tNodeIter = MLnodeIter.Current.SelectDescendants("productQuantity", "", False)
		If tNodeIter.MoveNext Then
			' The quantity is copied as raw text and right-aligned in six characters. Absent
			' quantity writes badQty in this column.
			sfpartline2.s.qty = tNodeIter.Current.Value.PadLeft(6, " ")
		Else
			sfpartline2.s.qty = "badQty".PadLeft(6, " ")
		End If

		' The processed count is always written as zero.
		sfpartline2.s.numberProcessed = "0".PadLeft(6, " ")

		' pUOM is only overwritten when the node exists, and it must be set before the first
		' getDimensionFromNodeUsingUOM call for this part, including the decimalLength lookup
		' below.
		tNodeIter = MLnodeIter.Current.SelectDescendants("unitOfMeasurement", "", False)
		If tNodeIter.MoveNext Then
			pUOM = tNodeIter.Current.Value
		End If

		Dim widthThick As Double
		Dim heightDepth As Double
		' These start at -1 so that a part with no productID, a failed product query or an
		' unparsable value is written as "    -1" instead of a size.
		widthThick = CType(TEMP_THICK, Double)
		heightDepth = CType(TEMP_DEPTH, Double)

		tNodeIter = MLnodeIter.Current.SelectDescendants("productID", "", False)
		If tNodeIter.MoveNext Then
		    If GetProductDepthWidth.GetInstance.Query(tNodeIter.Current.Value) Then

			    Dim tWidth As String = GetProductDepthWidth.GetInstance.Width
			    Try
				    ' A parse failure leaves the -1 in place. If only the unit lookup fails,
				    ' the parsed value stays unscaled. One inch is 25.4 mm, which is 254
				    ' tenths, so 3.5 inches becomes 889. Values in any other configured unit
				    ' are written as parsed. CType uses the current culture's decimal
				    ' separator.
				    widthThick = CType(tWidth, Double)
				    If CStr(AppConfig.GetInstance.GetProductDepthWidth.Item("unitOfMeasurement")).Equals("inch") Then
				        'Should this be a constant or property value obtained from a configuration, instead of hard-coded here?
                           'It should probably be mentioned in the configuration in exactly one place.
					    widthThick = widthThick * 254
				    End If
                   Catch e As Exception
                       'Why is nothing done with this exception?
                   End Try

			    Dim tDepth As String = GetProductDepthWidth.GetInstance.Depth
			    Try
				    ' The depth follows the same rules as the width. For example, 11.25 inches
				    ' becomes 2857.5, and CInt then rounds it to the even value 2858.
				    heightDepth = CType(tDepth, Double)
                       If CStr(AppConfig.GetInstance.GetProductDepthWidth.Item("unitOfMeasurement")).Equals("inch") Then
                           'Should this be a constant or property value obtained from a configuration, instead of hard-coded here?
                           'It should probably be mentioned in the configuration in exactly one place.
                           heightDepth = heightDepth * 254
                       End If
			    Catch e As Exception
                       'Why is nothing done with this exception?
			    End Try

		    End If
		End If

		' Rectangular cut lines copy this width into P6 and P7, so it must be set before
		' processRectangularCuts runs for this part. It is still -1 when no width could be
		' read.
		lastThick = widthThick

		' CInt rounds halves to the even neighbour, so 12.5 is written as 12 and 13.5 as 14.
		sfpartline2.s.widthThick = CStr(CInt(widthThick)).PadLeft(6, " ")
		sfpartline2.s.heightDepth = CStr(CInt(heightDepth)).PadLeft(6, " ")

		tNodeIter = MLnodeIter.Current.SelectDescendants("decimalLength", "", False)
		' strLength is kept for the left end cut line, which reads it, so it must be computed
		' before processLeftEndCut. For example, 96 inches is 2438.4 mm, which becomes 24384
		' padded to six characters.
		strLength = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(6, " ")
		sfpartline2.s.length = strLength

		testComment = "part line 2"

		Me.WriteProdOrderLine(sfpartline2.ToString)

		'create the end part cut line
		Me.processRightEndCut(MLnodeIter.Current.SelectDescendants("rightEndCut", "", False))

		'create the end part cut line
		Me.processLeftEndCut(MLnodeIter.Current.SelectDescendants("leftEndCut", "", False))

		sfmemberlabelline = New SawFileMemberLabelLine
		sfmemberlabelline.s.partNumber = partNumber
		sfmemberlabelline.s.operationID = "0601"
		sfmemberlabelline.s.memberFace = "03"

		' The setting is in millimetres and becomes tenths, so 150 is written as "    1500".
		Dim labelLocation As Double = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PlotLabelLocationMM.Description).Value * 10

		sfmemberlabelline.s.P1labelLocation = labelLocation.ToString.PadLeft(8, " ")

		sfmemberlabelline.s.P2textHeight = "0".PadLeft(8, " ")
		sfmemberlabelline.s.P3scribing = "0".PadLeft(8, " ")
		sfmemberlabelline.s.P4doubleMarkDistance = "0".PadLeft(8, " ")
		sfmemberlabelline.s.P5placement = "0".PadLeft(8, " ")
		sfmemberlabelline.s.P6textDirection = "0".PadLeft(8, " ")

		' Padding to 8, cutting at 20 and padding to 20 always leaves exactly 20 characters,
		' so a short name such as "RIM-12" gets 14 trailing spaces.
		sfmemberlabelline.s.P7memberLabel = partName.PadRight(8, " ")
		If sfmemberlabelline.s.P7memberLabel.Length > NON_CUTTABLE_COLUMN_WIDTH Then
			sfmemberlabelline.s.P7memberLabel = sfmemberlabelline.s.P7memberLabel.Substring(0, NON_CUTTABLE_COLUMN_WIDTH)
		End If
		sfmemberlabelline.s.P7memberLabel = sfmemberlabelline.s.P7memberLabel.PadRight(NON_CUTTABLE_COLUMN_WIDTH, " ")

		testComment = "member label"

		Me.WriteProdOrderLine(sfmemberlabelline.ToString)

           'Write the label line if at least one is turned on.
           If CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintWO.Description).Value) Or _
               CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintPanelID.Description).Value) Or _
               CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintSite.Description).Value) Or _
               CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintJob.Description).Value) Then

               'create the optional second part line with work order information starting at x10 location
               sfmemberlabelline2 = New SawFileMemberLabelLine2
               sfmemberlabelline2.s.partNumber = partNumber
               sfmemberlabelline2.s.operationID = "0601"
               sfmemberlabelline2.s.memberFace = "03"

               ' The second label is placed at its own configured location, in millimetres
               ' converted to tenths like the first.
               labelLocation = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.UserLabelLocationMM.Description).Value * 10
               sfmemberlabelline2.s.P1labelLocation = labelLocation.ToString.PadLeft(8, " ")
               sfmemberlabelline2.s.P2textHeight = "0".PadLeft(8, " ")
               sfmemberlabelline2.s.P3scribing = "0".PadLeft(8, " ")
               sfmemberlabelline2.s.P4doubleMarkDistance = "0".PadLeft(8, " ")
               sfmemberlabelline2.s.P5placement = "0".PadLeft(8, " ")
               sfmemberlabelline2.s.P6textDirection = "0".PadLeft(8, " ")

               'build a label with WO/job/sitename and/or Panel ID if any option turned on.
               'labeling order is found in the config table as LabelOrder and specifies the label sequence

               If CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintSite.Description).Value) Or _
                   CBool(ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintJob.Description).Value) Then

                   ' jobName and siteName are looked up only when site or job printing is on.
                   ' They read "unknown" when their node is absent.
                   jobName = "unknown"
                   tNodeIter = MLnodeIter.Current.SelectDescendants("jobName", "", False)
                   If tNodeIter.MoveNext Then
                       jobName = tNodeIter.Current.Value
                   End If

                   siteName = "unknown"
                   tNodeIter = MLnodeIter.Current.SelectDescendants("siteName", "", False)
                   If tNodeIter.MoveNext Then
                       siteName = tNodeIter.Current.Value
                   End If
               End If

               ' This is cleared so that the constructor's 20 spaces do not end up in front of
               ' the built text.
               sfmemberlabelline2.s.P7memberLabel = ""

               Dim labelingOrder As String = String.Empty
               ' When the LabelingOrder setting cannot be read, the exception is swallowed and
               ' the order stays empty. The label then comes out as 20 spaces, but the line is
               ' still written.
               Try  'for backward compatibility prior to adding LabelOrder cofig value
                   labelingOrder = ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelingOrder.Description).Value
               Catch ex As Exception

               End Try

               ' Each character of the order is handled in turn, without regard to case. J, S, W
               ' and P add the job, site, work order and panel, any other character is ignored,
               ' and a repeated letter adds its item twice. For example, with order "WP", a work
               ' order prefix "WO:", work order "A12", a panel prefix "P" and panel ID "7", the
               ' label is "WO:A12 P7".
               For pCnt = 0 To labelingOrder.Length - 1
                   'check jobname value before appending (left if too long)
                   If labelingOrder.Substring(pCnt, 1).ToUpper.Equals("J") Then
                       ' The setting's Value is converted to Boolean implicitly, so it must hold
                       ' text that converts, such as True or False.
                       If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintJob.Description).Value Then
                           sfmemberlabelline2.s.P7memberLabel &= ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelJobPrefix.Description).Value & jobName & " "
                       End If
                   End If
                   'check sitename value before appending  (left if too long)
                   If labelingOrder.Substring(pCnt, 1).ToUpper.Equals("S") Then
                       If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintSite.Description).Value Then
                           sfmemberlabelline2.s.P7memberLabel &= ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelSitePrefix.Description).Value & siteName & " "
                       End If
                   End If
                   'check WO value before appending  (left if too long)
                   If labelingOrder.Substring(pCnt, 1).ToUpper.Equals("W") Then
                       If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintWO.Description).Value Then
                           sfmemberlabelline2.s.P7memberLabel &= ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelWOPrefix.Description).Value & thisWOName & " "
                       End If
                   End If
                   'check panel value before appending  (left if too long)
                   If labelingOrder.Substring(pCnt, 1).ToUpper.Equals("P") Then
                       If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPrintPanelID.Description).Value Then
                           ' A panel item is added only when a panelID node exists. It is trimmed
                           ' and gets no trailing space, unlike the job, site and work order
                           ' items.
                           tNodeIter = MLnodeIter.Current.SelectDescendants("panelID", "", False)
                           If tNodeIter.MoveNext Then
                               sfmemberlabelline2.s.P7memberLabel &= ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.LabelPanelPrefix.Description).Value & tNodeIter.Current.Value.Trim()
                           End If
                       End If
                   End If
               Next pCnt

               ' Truncation keeps the first 20 characters, so items that come later in the
               ' labeling order are lost first.
               If sfmemberlabelline2.s.P7memberLabel.Length > NON_CUTTABLE_COLUMN_WIDTH Then
                   sfmemberlabelline2.s.P7memberLabel = sfmemberlabelline2.s.P7memberLabel.Substring(0, NON_CUTTABLE_COLUMN_WIDTH)
               End If
               sfmemberlabelline2.s.P7memberLabel = sfmemberlabelline2.s.P7memberLabel.PadRight(NON_CUTTABLE_COLUMN_WIDTH, " ")


               testComment = "optional part line 2 - work order and/or panel ID labeling"

               Me.WriteProdOrderLine(sfmemberlabelline2.ToString)
           End If

		' One setting gates both round and rectangular holes.
		If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CutHoles.Description).Value Then
			'run through the round cut details
			Me.processRoundCuts(MLnodeIter.Current.SelectDescendants("roundCut", "", False))

			'run through the rectangular cut details
			Me.processRectangularCuts(MLnodeIter.Current.SelectDescendants("rectangularCut", "", False))
		End If

		' Each remaining setting gates one kind of record. These blocks run in this order for
		' every part.
		If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintAccessoryLabels.Description).Value Then
			' run through the simple label details
			Me.processAccessoryLabels(MLnodeIter.Current.SelectDescendants("accessoryLabel", "", False))
		End If

           If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintDoubleMarks.Description).Value Then
               'run through the double mark details
               Me.processDoubleMarks(MLnodeIter.Current.SelectDescendants("doubleMark", "", False))
           End If

           If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintHoleLabels.Description).Value Then
               'run through the simple label details
               Me.processHoleLabels(MLnodeIter.Current.SelectDescendants("holeLabel", "", False))
           End If

           If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintIntersectionLabels.Description).Value Then
               'run through the justified label details
               Me.processIntersectLabels(MLnodeIter.Current.SelectDescendants("intersectLabel", "", False))
           End If

           If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintCartingLabels.Description).Value Then
               'run through the carting label details
               Me.processCartingLabels(MLnodeIter.Current.SelectDescendants("cartingLabel", "", False))
           End If

           If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.PrintSingleMarks.Description).Value Then
               'run through the single mark details
               Me.processSingleMarks(MLnodeIter.Current.SelectDescendants("singleMark", "", False))
           End If

       End Function 'processMaterialListDetail

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processCartingLabels(ByRef cutNodeIter As XPathNodeIterator)
		' Carting labels and intersect labels share the justified label record.
		Do While cutNodeIter.MoveNext
			Me.processJustifiedLabel(cutNodeIter)
		Loop
	End Sub 'processCartingLabels

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processIntersectLabels(ByRef cutNodeIter As XPathNodeIterator)
		Do While cutNodeIter.MoveNext
			Me.processJustifiedLabel(cutNodeIter)
		Loop
	End Sub 'processIntersectLabels

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processJustifiedLabel(ByRef cutNodeIter As XPathNodeIterator)
		'create the carting label line
		sfjustifiedlabelline = New SawFileJustifiedLabelLine
		sfjustifiedlabelline.s.partNumber = partNumber
		sfjustifiedlabelline.s.operationID = "0601"
		sfjustifiedlabelline.s.memberFace = "03"

		Dim tNodeIter As XPathNodeIterator

		' A lengthToMark node that is absent or cannot be converted gives 0.
		tNodeIter = cutNodeIter.Current.SelectDescendants("lengthToMark", "", False)
		sfjustifiedlabelline.s.P1lengthToMark = _
		  CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")
		sfjustifiedlabelline.s.P2textHeight = "0".PadLeft(8, " ")
		sfjustifiedlabelline.s.P3scribing = "0".PadLeft(8, " ")
		sfjustifiedlabelline.s.P4doubleMarkDistance = "0".PadLeft(8, " ")
		sfjustifiedlabelline.s.P5placement = "0".PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("justification", "", False)
		' Without a justification node, P6 keeps the constructor's 8 spaces.
		If tNodeIter.MoveNext Then
               sfjustifiedlabelline.s.P6textDirection = ARCHICAD_MARK_JUSTIFICATION.MatchStr(tNodeIter.Current.Value).Description.PadLeft(8, " ")
           End If

           tNodeIter = cutNodeIter.Current.SelectDescendants("textForLabel", "", False)
		If tNodeIter.MoveNext Then
			' The text is padded and then cut, so it is exactly 20 characters. With no text
			' node, the constructor's 20 spaces remain.
			sfjustifiedlabelline.s.P7textForLabel = tNodeIter.Current.Value.PadRight(NON_CUTTABLE_COLUMN_WIDTH, " ")
			If sfjustifiedlabelline.s.P7textForLabel.Length > NON_CUTTABLE_COLUMN_WIDTH Then
				sfjustifiedlabelline.s.P7textForLabel = sfjustifiedlabelline.s.P7textForLabel.Substring(0, NON_CUTTABLE_COLUMN_WIDTH)
			End If
		End If
		testComment = "intersect label/justified label"

		Me.WriteProdOrderLine(sfjustifiedlabelline.ToString)
	End Sub 'processJustifiedLabel

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processSingleMarks(ByRef cutNodeIter As XPathNodeIterator)
		Do While cutNodeIter.MoveNext
			Me.processSingleMark(cutNodeIter)
		Loop
	End Sub 'processSingleMarks

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processSingleMark(ByRef cutNodeIter As XPathNodeIterator)
		sfsinglemarkline = New SawFileSingleMarkLine
		sfsinglemarkline.s.partNumber = partNumber
		sfsinglemarkline.s.operationID = "0600"
		sfsinglemarkline.s.memberFace = "04"

		Dim tNodeIter As XPathNodeIterator
		tNodeIter = cutNodeIter.Current.SelectDescendants("lengthToMark", "", False)
		' Only P1 is set. P2 to P10 keep the zeros set by the constructor.
		sfsinglemarkline.s.P1lengthToMark = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		testComment = "single mark"

		Me.WriteProdOrderLine(sfsinglemarkline.ToString)
	End Sub 'processSingleMark

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
       Private Sub processHoleLabels(ByRef cutNodeIter As XPathNodeIterator)
           'works like accessory label
           Do While cutNodeIter.MoveNext
               ' Hole labels use the simple label record, the same as accessory labels.
               Me.processSimpleLabel(cutNodeIter)
           Loop

       End Sub


       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processDoubleMarks(ByRef cutNodeIter As XPathNodeIterator)
		Do While cutNodeIter.MoveNext
			Me.processDoubleMark(cutNodeIter)
		Loop
	End Sub 'processDoubleMarks

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processDoubleMark(ByRef cutNodeIter As XPathNodeIterator)
		sfdoublemarkline = New SawFileDoubleMarkLine
		sfdoublemarkline.s.partNumber = partNumber
		sfdoublemarkline.s.operationID = "0600"
		sfdoublemarkline.s.memberFace = "04"

		Dim tNodeIter As XPathNodeIterator
		' Only P1 and P4 carry positions. The other parameters keep the zeros set by the
		' constructor.
		tNodeIter = cutNodeIter.Current.SelectDescendants("lengthToMark1", "", False)
		sfdoublemarkline.s.P1lengthToMark1 = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("lengthToMark2", "", False)
		sfdoublemarkline.s.P4lengthToMark2 = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		testComment = "double mark"

		Me.WriteProdOrderLine(sfdoublemarkline.ToString)
	End Sub 'processDoubleMark

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processAccessoryLabels(ByRef cutNodeIter As XPathNodeIterator)
		Do While cutNodeIter.MoveNext
			Me.processSimpleLabel(cutNodeIter)
		Loop
	End Sub 'processAccessoryLabels

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processSimpleLabel(ByRef cutNodeIter As XPathNodeIterator)
		'create the simple label line
		sfsimplelabelline = New SawFileSimpleLabelLine
		sfsimplelabelline.s.partNumber = partNumber
		sfsimplelabelline.s.operationID = "0601"
		sfsimplelabelline.s.memberFace = "03"

		Dim tNodeIter As XPathNodeIterator

		tNodeIter = cutNodeIter.Current.SelectDescendants("lengthToMark", "", False)
		sfsimplelabelline.s.P1lengthToMark = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")
		sfsimplelabelline.s.P2textHeight = "0".PadLeft(8, " ")
		sfsimplelabelline.s.P3scribing = "0".PadLeft(8, " ")
		sfsimplelabelline.s.P4doubleMarkDistance = "0".PadLeft(8, " ")
		sfsimplelabelline.s.P5placement = "0".PadLeft(8, " ")
		' Simple labels always use text direction 20, while the member labels write 0.
		sfsimplelabelline.s.P6textDirection = "20".PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("textForLabel", "", False)
		If tNodeIter.MoveNext Then
			sfsimplelabelline.s.P7textForLabel = tNodeIter.Current.Value.PadRight(NON_CUTTABLE_COLUMN_WIDTH, " ")
			If sfsimplelabelline.s.P7textForLabel.Length > NON_CUTTABLE_COLUMN_WIDTH Then
				sfsimplelabelline.s.P7textForLabel = sfsimplelabelline.s.P7textForLabel.Substring(0, NON_CUTTABLE_COLUMN_WIDTH)
			End If
		End If
		testComment = "simple label"

		Me.WriteProdOrderLine(sfsimplelabelline.ToString)
	End Sub 'processSimpleLabel

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processRectangularCuts(ByRef cutNodeIter As XPathNodeIterator)
		'create the rectangular cut line
		Do While cutNodeIter.MoveNext
			Me.processRectangularCut(cutNodeIter)
		Loop
	End Sub 'processRectangularCuts

	Private Sub processRectangularCut(ByRef cutNodeIter As XPathNodeIterator)
		'create the rectangular cut line

		sfrectangularcutline = New SawFileRectangularCutLine
		sfrectangularcutline.s.partNumber = partNumber
		sfrectangularcutline.s.operationID = "0300"
		sfrectangularcutline.s.referenceSide = "03"

		Dim tNodeIter As XPathNodeIterator

		tNodeIter = cutNodeIter.Current.SelectDescendants("distanceAlongTheJoist", "", False)
		sfrectangularcutline.s.P1distanceAlongTheJoist = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("distanceFromTopOfJoist", "", False)
		sfrectangularcutline.s.P2distanceFromTopOfJoist = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("lengthOfHole", "", False)
		sfrectangularcutline.s.P4lengthOfHole = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("widthOfHole", "", False)
		sfrectangularcutline.s.P5widthOfHole = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")


		' P6 and P7 both take the current part's width from lastThick, rounded by CInt.
		sfrectangularcutline.s.P6widthThick = CStr(CInt(lastThick)).PadLeft(8, " ")
		sfrectangularcutline.s.P7widthThick = CStr(CInt(lastThick)).PadLeft(8, " ")

		testComment = "rectangular cut"

		Me.WriteProdOrderLine(sfrectangularcutline.ToString)
	End Sub 'processRectangularCut

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processRoundCuts(ByRef cutNodeIter As XPathNodeIterator)
		'create the round cut line
		Do While cutNodeIter.MoveNext
			Me.processRoundCut(cutNodeIter)
		Loop
	End Sub 'processRoundCuts

       '<summary>This needs to be documented.  What does it do and why is it Private?</summary>
	Private Sub processRoundCut(ByRef cutNodeIter As XPathNodeIterator)
		'create the round cut line

		sfroundcutline = New SawFileRoundCutLine
		sfroundcutline.s.partNumber = partNumber
		sfroundcutline.s.operationID = "0400"
		sfroundcutline.s.referenceSide = "03"

		Dim tNodeIter As XPathNodeIterator

		tNodeIter = cutNodeIter.Current.SelectDescendants("distanceAlongTheJoist", "", False)
		sfroundcutline.s.P1distanceAlongTheJoist = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("distanceFromTopOfJoist", "", False)
		sfroundcutline.s.P2distanceFromTopOfJoist = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("holeDiameter", "", False)
		sfroundcutline.s.P4holeDiameter = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		' The round hole depth is always written as 0.
		sfroundcutline.s.P5depth = "0".PadLeft(8, " ")

		testComment = "round cut"

		Me.WriteProdOrderLine(sfroundcutline.ToString)
	End Sub 'processRoundCut

	Private Sub processRightEndCut(ByRef cutNodeIter As XPathNodeIterator)
		'create the end part cut line
		sfendcutline = New SawFileEndCutLine
		sfendcutline.s.partNumber = partNumber
		sfendcutline.s.operationID = "0100"
		sfendcutline.s.referenceSide = "03"	'for cutType of the left side (left end of part)
		' The right end cut always has P1 at 0, unlike the left end, which carries the length.
		sfendcutline.s.P1length = "0".PadLeft(8, " ")
           'dont send left x = length for end cut for now

		If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CutSpecialEndCuts.Description).Value Then
			' Only the first rightEndCut node is used. When special end cuts are turned off,
			' defaults are written even if a node exists.
			If cutNodeIter.MoveNext Then
				buildCutDetail(cutNodeIter)
			Else
				buildDefaultsForCutLines()
			End If
		Else
			buildDefaultsForCutLines()
		End If

		testComment = "right end cut"

		Me.WriteProdOrderLine(sfendcutline.ToString)

	End Sub 'processRightEndCut

	Private Sub processLeftEndCut(ByRef cutNodeIter As XPathNodeIterator)
		'create the end part cut line
		sfendcutline = New SawFileEndCutLine
		sfendcutline.s.partNumber = partNumber
		sfendcutline.s.operationID = "0100"
		' The left end cut carries the full part length in P1, while the right end cut carries
		' 0.
		sfendcutline.s.referenceSide = "-3" 'for cutType of the left side (right end of part)
		' strLength is already six wide and is padded again to eight, so "  24384" becomes "
		' 24384".
		sfendcutline.s.P1length = strLength.PadLeft(8, " ")

		If ConfigValueFacade.GetInstance.GetConfigValue(Constants.Configs.CutSpecialEndCuts.Description).Value Then
			' Only the first leftEndCut node is used, following the same rule as the right
			' end.
			If cutNodeIter.MoveNext Then
				buildCutDetail(cutNodeIter)
			Else
				buildDefaultsForCutLines()
			End If
		Else
			buildDefaultsForCutLines()
		End If

		testComment = "left end cut"

		Me.WriteProdOrderLine(sfendcutline.ToString)

	End Sub 'processLeftEndCut

       '<summary>Given a node Iterator, convert the node values to values that reflect the units of measure for that node iterator.</summary>
	Private Sub buildCutDetail(ByRef cutNodeIter As XPathNodeIterator)
		' This writes into sfendcutline, so the caller must have created and filled that line
		' before calling it. P1, the part number and the reference side are not touched here.
		Dim tNodeIter As XPathNodeIterator
		tNodeIter = cutNodeIter.Current.SelectDescendants("distanceFromFence", "", False)
		sfendcutline.s.P2distanceFromFence = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("distanceFromTableSurface", "", False)
		sfendcutline.s.P3distanceFromTableSurface = CStr(Me.getDimensionFromNodeUsingUOM(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("cutAngle", "", False)
		sfendcutline.s.P4cutAngle = CStr(Me.getAngleFromNode(tNodeIter)).PadLeft(8, " ")

		tNodeIter = cutNodeIter.Current.SelectDescendants("bevelAngle", "", False)
		sfendcutline.s.P5bevelAngle = CStr(Me.getAngleFromNode(tNodeIter)).PadLeft(8, " ")

	End Sub 'buildCutDetail

       '<summary>Build the defaults for the cut lines.</summary>
	Private Sub buildDefaultsForCutLines()
		' The angles are on the same tenths-of-a-degree scale as getAngleFromNode, so 900 is
		' 90.0 degrees. Both lengths are 0.
		sfendcutline.s.P2distanceFromFence = "0".PadLeft(8, " ")
		sfendcutline.s.P3distanceFromTableSurface = "0".PadLeft(8, " ")
		sfendcutline.s.P4cutAngle = "0".PadLeft(8, " ")
		sfendcutline.s.P5bevelAngle = "900".PadLeft(8, " ")  '090.00 degrees
       End Sub 'buildDefaultsForCutLines

       '<summary>This method gets the dimension from the XpathIterator node and converts it to the appropriate UOM.</summary>
       Private Function getDimensionFromNodeUsingUOM(ByRef nodeIter As XPathNodeIterator) As Integer
           ' Only the first matching node is read, and the iterator is used up by MoveNext. The
           ' result is in tenths of a millimetre. If the unit is inches, "2.5" becomes 63.5 mm,
           ' which is written as 635. An absent node, a failed conversion and an overflow of CInt
           ' all return 0, so they cannot be told apart from a real zero.
           If nodeIter.MoveNext Then
               Dim tStr As String = nodeIter.Current.Value
               Dim tDim As Double
               Try
                   tDim = UnitConversion.GetInstance.Convert(tStr, pUOM, UOM.millimeter.Name.ToString, -1)
                   tDim = tDim * 10
                   ' CInt rounds halves to the even neighbour, so 2.25 mm gives 22.5 and is
                   ' written as 22, not 23.
                   Return CInt(tDim)
               Catch e As Exception
               End Try
           End If
           Return 0
       End Function 'getDimensionFromNodeUsingUOM

       '<summary>This method takes a nodeIter and returns the translated sawfile angle</summary>
	Private Function getAngleFromNode(ByRef nodeIter As XPathNodeIterator) As Integer
		' Angles are not unit-converted; they are only multiplied by ten, so 22.5 becomes 225.
		' CDbl uses the current culture's decimal separator. An absent node or unparsable text
		' gives 0.
		If nodeIter.MoveNext Then
			Dim tStr As String = nodeIter.Current.Value
			Dim tDim As Double
			Try
				tDim = CDbl(tStr)
				tDim = tDim * 10
				Return CInt(tDim)
			Catch e As Exception
			End Try
		End If
		Return 0
	End Function 'getAngleFromNode
#End Region

#Region "This needs comments"
       '<summary>This needs to explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileLine1

#Region "Constants"
		Public Const JOB_FILENAME_LENGTH As Integer = 20
		Public Const PRODUCTION_DATE_LENGTH As Integer = 9
		Public Const DRAFTER_LENGTH As Integer = 9
		''' <summary>
		''' 9+9+37 = 55, matching the VBFixedString width of internalPurpose.
		''' </summary>
		Public Const INTERNAL_PURPOSE_LENGTH As Integer = 9+9+37
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileLine1
#End Region

#Region "Constructor"

		Public Sub New()
			Try
				s = New StructSawFileLine1
				With s
					' Every field starts as spaces of its own width, so a field the caller
					' never sets still takes its full width.
					.filler1 = StrDup(4, " "c)
					.jobFilename = StrDup(JOB_FILENAME_LENGTH, " "c)
					.filler2 = StrDup(3, " "c)
					.productionDate = StrDup(PRODUCTION_DATE_LENGTH, " "c)
					.drafter = StrDup(DRAFTER_LENGTH, " "c)
					.internalPurpose = StrDup(INTERNAL_PURPOSE_LENGTH, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub

#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			' The concatenation order defines the column order and must stay in step with the
			' structure's field order.
			Return _
			 s.filler1 & _
			 s.jobFilename & _
			 s.filler2 & _
			 s.productionDate & _
			 s.drafter & _
			 s.internalPurpose
		End Function 'ToString

#End Region

	End Class 'SawFileLine1

       '<summary>This needs to explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFilePartLine1

#Region "Constants"
		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const PART_NAME_LENGTH As Integer = 20
		Public Const COMMENT_LENGTH As Integer = 30
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFilePartLine1
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFilePartLine1
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.partName = StrDup(PART_NAME_LENGTH, " "c)
					.filler2 = StrDup(42, " "c)
					.comment = StrDup(COMMENT_LENGTH, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub
#End Region

#Region "Public Methods"

		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.partName & _
			 s.filler2 & _
			 s.comment
		End Function 'ToString

#End Region

	End Class 'SawFilePartLine1

       '<summary>This needs to explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFilePartLine2

#Region "Constants"
		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const QTY_LENGTH As Integer = 6
		Public Const NUMBER_PROCESSED_LENGTH As Integer = 6
		Public Const WIDTH_THICK_LENGTH As Integer = 6
		Public Const HEIGHT_DEPTH_LENGTH As Integer = 6
		Public Const LENGTH_LENGTH As Integer = 6
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFilePartLine2
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFilePartLine2
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(11, " "c)
					.qty = StrDup(QTY_LENGTH, " "c)
					.filler2 = StrDup(2, " "c)
					.widthThick = StrDup(WIDTH_THICK_LENGTH, " "c)
					.filler3 = StrDup(2, " "c)
					.widthThick = StrDup(WIDTH_THICK_LENGTH, " "c)
					.filler4 = StrDup(2, " "c)
					.heightDepth = StrDup(HEIGHT_DEPTH_LENGTH, " "c)
					.filler5 = StrDup(2, " "c)
					.length = StrDup(LENGTH_LENGTH, " "c)
					.filler6 = StrDup(45, " "c)

				End With
			Catch e As Exception
			End Try
		End Sub
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.qty & _
			 s.filler2 & _
			 s.numberProcessed & _
			 s.filler3 & _
			 s.widthThick & _
			 s.filler4 & _
			 s.heightDepth & _
			 s.filler5 & _
			 s.length & _
			 s.filler6
		End Function 'ToString
#End Region

	End Class 'SawFilePartLine2

       '<summary>This needs to explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileEndCutLine	'create the end part cut line
#Region "Constants"

		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		'these constants are only used within this object (so far)
		Public Const END_CUT_ID As String = "0100"
		Public Const RIGHT_CUT As String = "03"
           Public Const LEFT_CUT As String = "-3"

#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileEndCutLine
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFileEndCutLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.referenceSide = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1length = StrDup(P_LENGTH, " "c)
					.P2distanceFromFence = StrDup(P_LENGTH, " "c)
					.P3distanceFromTableSurface = StrDup(P_LENGTH, " "c)
					.P4cutAngle = StrDup(P_LENGTH, " "c)
					.P5bevelAngle = StrDup(P_LENGTH, " "c)
					' Unused parameters are written as a right-aligned 0 so that every column
					' holds a number.
					.P6 = "0".PadLeft(P_LENGTH, " "c)
					.P7 = "0".PadLeft(P_LENGTH, " "c)
					.P8 = "0".PadLeft(P_LENGTH, " "c)
					.P9 = "0".PadLeft(P_LENGTH, " "c)
					.P10 = "0".PadLeft(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					' P11 is padded with zeros rather than spaces, giving "000".
					.P11 = "0".PadLeft(P11_LENGTH, "0"c)
					.filler5 = StrDup(1, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			' The end cut fields are joined in structure order, so the parameters appear as P1
			' to P10 left to right.
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.referenceSide & _
			 s.filler3 & _
			 s.P1length & _
			 s.P2distanceFromFence & _
			 s.P3distanceFromTableSurface & _
			 s.P4cutAngle & _
			 s.P5bevelAngle & _
			 s.P6 & _
			 s.P7 & _
			 s.P8 & _
			 s.P9 & _
			 s.P10 & _
			 s.filler4 & _
			 s.P11 & _
			 s.filler5

		End Function 'ToString
#End Region

	End Class 'SawFileEndCutLine

       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileMemberLabelLine  'unknown structure - same as simpleLabel?
#Region "Constants"

		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const TEXT_LENGTH As Integer = 20
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		Public Const INSCRIPTION_ID As String = "0601"
		Public Const MEMBER_FACE As String = "03"
		Public Const TEXT_HEIGHT As String = "0"
		Public Const SCRIBING As String = "0"
		Public Const DOUBLE_MARK_DISTANCE As String = "0"
		Public Const PLACEMENT As String = "0"
		Public Const TEXT_DIRECTION As String = "0"
		Public Const P11_TEXT_DIRECTION As String = "010"
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileMemberLabelLine
#End Region

#Region "Constructor"

		Public Sub New()
			Try
				s = New StructSawFileMemberLabelLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c) 'It looks like these lengths should map to a constant if possible.
					.filler1 = StrDup(1, " "c)          'What is the meaning of these fillers?
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.memberFace = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1labelLocation = StrDup(P_LENGTH, " "c)
					.P2textHeight = StrDup(P_LENGTH, " "c)
					.P3scribing = StrDup(P_LENGTH, " "c)
					.P4doubleMarkDistance = StrDup(P_LENGTH, " "c)
					.P5placement = StrDup(P_LENGTH, " "c)
					.P6textDirection = StrDup(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P7memberLabel = StrDup(TEXT_LENGTH, " "c)
					.filler5 = StrDup(12, " "c)
					' P11 starts as "010" and is never changed by the formatter.
					.P11TextDirection = P11_TEXT_DIRECTION
					.filler6 = StrDup(1, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub 'New
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.memberFace & _
			 s.filler3 & _
			 s.P1labelLocation & _
			 s.P2textHeight & _
			 s.P3scribing & _
			 s.P4doubleMarkDistance & _
			 s.P5placement & _
			 s.P6textDirection & _
			 s.filler4 & _
			 s.P7memberLabel & _
			 s.filler5 & _
			 s.P11TextDirection & _
			 s.filler6

		End Function 'ToString
#End Region

	End Class 'SawFileMemberLabelLine

       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileMemberLabelLine2  'unknown structure - same as simpleLabel?
#Region "Constants"

		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const TEXT_LENGTH As Integer = 20
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		Public Const INSCRIPTION_ID As String = "0601"
		Public Const MEMBER_FACE As String = "03"
		Public Const TEXT_HEIGHT As String = "0"
		Public Const SCRIBING As String = "0"
		Public Const DOUBLE_MARK_DISTANCE As String = "0"
		Public Const PLACEMENT As String = "0"
		Public Const TEXT_DIRECTION As String = "0"
		Public Const P11_TEXT_DIRECTION As String = "010"
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileMemberLabelLine2
#End Region

#Region "Constructor"

		Public Sub New()
			Try
				s = New StructSawFileMemberLabelLine2
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.memberFace = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1labelLocation = StrDup(P_LENGTH, " "c)
					.P2textHeight = StrDup(P_LENGTH, " "c)
					.P3scribing = StrDup(P_LENGTH, " "c)
					.P4doubleMarkDistance = StrDup(P_LENGTH, " "c)
					.P5placement = StrDup(P_LENGTH, " "c)
					.P6textDirection = StrDup(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P7memberLabel = StrDup(TEXT_LENGTH, " "c)
					.filler5 = StrDup(12, " "c)
					' P11 starts as "010" and is never changed by the formatter, as in the
					' member label.
					.P11TextDirection = P11_TEXT_DIRECTION
					.filler6 = StrDup(1, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub 'New
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.memberFace & _
			 s.filler3 & _
			 s.P1labelLocation & _
			 s.P2textHeight & _
			 s.P3scribing & _
			 s.P4doubleMarkDistance & _
			 s.P5placement & _
			 s.P6textDirection & _
			 s.filler4 & _
			 s.P7memberLabel & _
			 s.filler5 & _
			 s.P11TextDirection & _
			 s.filler6

		End Function 'ToString
#End Region

	End Class 'SawFileMemberLabelLine2


       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileRoundCutLine
#Region "Constants"

		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		'these constants are only used within this object (so far)
		Public Const DRILLING_ID As String = "0400"
		Public Const SIDE_CUT As String = "03"
		Public Const DEPTH As String = "0"

#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileRoundCutLine
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFileRoundCutLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.referenceSide = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1distanceAlongTheJoist = StrDup(P_LENGTH, " "c)
					.P2distanceFromTopOfJoist = StrDup(P_LENGTH, " "c)
					' P3 is always 0; only P1, P2, P4 and P5 are set by the formatter.
					.P3 = "0".PadLeft(P_LENGTH, " "c)
					.P4holeDiameter = StrDup(P_LENGTH, " "c)
					.P5depth = StrDup(P_LENGTH, " "c)
					.P6 = "0".PadLeft(P_LENGTH, " "c)
					.P7 = "0".PadLeft(P_LENGTH, " "c)
					.P8 = "0".PadLeft(P_LENGTH, " "c)
					.P9 = "0".PadLeft(P_LENGTH, " "c)
					.P10 = "0".PadLeft(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P11 = "0".PadLeft(P11_LENGTH, "0"c)
					.filler5 = StrDup(1, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.referenceSide & _
			 s.filler3 & _
			 s.P1distanceAlongTheJoist & _
			 s.P2distanceFromTopOfJoist & _
			 s.P3 & _
			 s.P4holeDiameter & _
			 s.P5depth & _
			 s.P6 & _
			 s.P7 & _
			 s.P8 & _
			 s.P9 & _
			 s.P10 & _
			 s.filler4 & _
			 s.P11 & _
			 s.filler5
		End Function 'ToString
#End Region

	End Class 'SawFileRoundCutLine

       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileRectangularCutLine
#Region "Constants"

		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		'these constants are only used within this object (so far)
		Public Const HOUSE_SEAT_CUT_ID As String = "0300"
		Public Const SIDE_CUT As String = "03"
		Public Const DEPTH As String = "0"
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileRectangularCutLine
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFileRectangularCutLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.referenceSide = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1distanceAlongTheJoist = StrDup(P_LENGTH, " "c)
					.P2distanceFromTopOfJoist = StrDup(P_LENGTH, " "c)
					' P3 is always 0; P8 to P10 are also written as zeros.
					.P3 = "0".PadLeft(P_LENGTH, " "c)
					.P4lengthOfHole = StrDup(P_LENGTH, " "c)
					.P5widthOfHole = StrDup(P_LENGTH, " "c)
					.P6widthThick = StrDup(P_LENGTH, " "c)
					.P7widthThick = StrDup(P_LENGTH, " "c)
					.P8 = "0".PadLeft(P_LENGTH, " "c)
					.P9 = "0".PadLeft(P_LENGTH, " "c)
					.P10 = "0".PadLeft(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P11 = "0".PadLeft(P11_LENGTH, "0"c)
					.filler5 = StrDup(1, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.referenceSide & _
			 s.filler3 & _
			 s.P1distanceAlongTheJoist & _
			 s.P2distanceFromTopOfJoist & _
			 s.P3 & _
			 s.P4lengthOfHole & _
			 s.P5widthOfHole & _
			 s.P6widthThick & _
			 s.P7widthThick & _
			 s.P8 & _
			 s.P9 & _
			 s.P10 & _
			 s.filler4 & _
			 s.P11 & _
			 s.filler5
		End Function 'ToString
#End Region

	End Class 'SawFileRectangularCutLine

       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileSimpleLabelLine
#Region "Constants"

		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const TEXT_LENGTH As Integer = 20
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		Public Const INSCRIPTION_ID As String = "0601"
		Public Const MEMBER_FACE As String = "03"
		Public Const TEXT_HEIGHT As String = "0"
		Public Const SCRIBING As String = "0"
		Public Const DOUBLE_MARK_DISTANCE As String = "0"
		Public Const PLACEMENT As String = "0"
		Public Const TEXT_DIRECTION As String = "20"
		Public Const P11_TEXT_DIRECTION As String = "010"

#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileSimpleLabelLine
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFileSimpleLabelLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.memberFace = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1lengthToMark = StrDup(P_LENGTH, " "c)
					.P2textHeight = StrDup(P_LENGTH, " "c)
					.P3scribing = StrDup(P_LENGTH, " "c)
					.P4doubleMarkDistance = StrDup(P_LENGTH, " "c)
					.P5placement = StrDup(P_LENGTH, " "c)
					.P6textDirection = StrDup(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P7textForLabel = StrDup(TEXT_LENGTH, " "c)
					.filler5 = StrDup(12, " "c)
					' P11 is "010" for every simple label.
					.P11TextDirection = P11_TEXT_DIRECTION
					.filler6 = StrDup(1, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub 'New
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.memberFace & _
			 s.filler3 & _
			 s.P1lengthToMark & _
			 s.P2textHeight & _
			 s.P3scribing & _
			 s.P4doubleMarkDistance & _
			 s.P5placement & _
			 s.P6textDirection & _
			 s.filler4 & _
			 s.P7textForLabel & _
			 s.filler5 & _
			 s.P11TextDirection & _
			 s.filler6

		End Function 'ToString
#End Region

	End Class 'SawFileSimpleLabelLine

       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileDoubleMarkLine
#Region "Constants"
		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		Public Const MARKING_ID As String = "0600"
		Public Const SIDE As String = "04"

#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileDoubleMarkLine
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFileDoubleMarkLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.memberFace = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1lengthToMark1 = StrDup(P_LENGTH, " "c)
					' P2, P3 and P5 to P10 stay at 0 for double marks.
					.P2 = "0".PadLeft(P_LENGTH, " "c)
					.P3 = "0".PadLeft(P_LENGTH, " "c)
					.P4lengthToMark2 = StrDup(P_LENGTH, " "c)
					.P5 = "0".PadLeft(P_LENGTH, " "c)
					.P6 = "0".PadLeft(P_LENGTH, " "c)
					.P7 = "0".PadLeft(P_LENGTH, " "c)
					.P8 = "0".PadLeft(P_LENGTH, " "c)
					.P9 = "0".PadLeft(P_LENGTH, " "c)
					.P10 = "0".PadLeft(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P11 = "0".PadLeft(P11_LENGTH, "0"c)
					.filler5 = StrDup(1, " "c)

				End With
			Catch e As Exception
			End Try
		End Sub
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.memberFace & _
			 s.filler3 & _
			 s.P1lengthToMark1 & _
			 s.P2 & _
			 s.P3 & _
			 s.P4lengthToMark2 & _
			 s.P5 & _
			 s.P6 & _
			 s.P7 & _
			 s.P8 & _
			 s.P9 & _
			 s.P10 & _
			 s.filler4 & _
			 s.P11 & _
			 s.filler5


		End Function 'ToString
#End Region

	End Class 'SawFileDoubleMarkLine

       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileSingleMarkLine
#Region "Constants"

		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		Public Const MARKING_ID As String = "0600"
		Public Const SIDE As String = "04"
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileSingleMarkLine
#End Region

#Region "Constructor"

		Public Sub New()
			Try
				s = New StructSawFileSingleMarkLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.memberFace = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1lengthToMark = StrDup(P_LENGTH, " "c)
					' P2 to P10 stay at 0 for single marks.
					.P2 = "0".PadLeft(P_LENGTH, " "c)
					.P3 = "0".PadLeft(P_LENGTH, " "c)
					.P4 = "0".PadLeft(P_LENGTH, " "c)
					.P5 = "0".PadLeft(P_LENGTH, " "c)
					.P6 = "0".PadLeft(P_LENGTH, " "c)
					.P7 = "0".PadLeft(P_LENGTH, " "c)
					.P8 = "0".PadLeft(P_LENGTH, " "c)
					.P9 = "0".PadLeft(P_LENGTH, " "c)
					.P10 = "0".PadLeft(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P11 = "0".PadLeft(P11_LENGTH, "0"c)
					.filler5 = StrDup(1, " "c)

				End With
			Catch e As Exception
			End Try
		End Sub
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.memberFace & _
			 s.filler3 & _
			 s.P1lengthToMark & _
			 s.P2 & _
			 s.P3 & _
			 s.P4 & _
			 s.P5 & _
			 s.P6 & _
			 s.P7 & _
			 s.P8 & _
			 s.P9 & _
			 s.P10 & _
			 s.filler4 & _
			 s.P11 & _
			 s.filler5
		End Function 'ToString
#End Region

	End Class 'SawFileSingleMarkLine

       '<summary>This needs to be explained and documented.  Indeed, it's not clear what role this class played and what information it carried.</summary>
	Public Class SawFileJustifiedLabelLine 'unknown structure - same as simpleLabel?
#Region "Constants"
		Public Const PART_NUMBER_LENGTH As Integer = 6
		Public Const OPERATION_ID_LENGTH As Integer = 4
		Public Const REFERENCE_SIDE_LENGTH As Integer = 2
		Public Const TEXT_LENGTH As Integer = 20
		Public Const P_LENGTH As Integer = 8
		Public Const P11_LENGTH As Integer = 3

		Public Const INSCRIPTION_ID As String = "0601"
		Public Const SIDE As String = "03"
		Public Const TEXT_HEIGHT As String = "0"
		Public Const SCRIBING As String = "0"
		Public Const DOUBLE_MARK_DISTANCE As String = "0"
		Public Const PLACEMENT As String = "0"
		Public Const P11_TEXT_DIRECTION As String = "010"
#End Region

#Region "Public Instance Variables"
		Public s As StructSawFileJustifiedLabelLine
#End Region

#Region "Constructor"
		Public Sub New()
			Try
				s = New StructSawFileJustifiedLabelLine
				With s
					.partNumber = StrDup(PART_NUMBER_LENGTH, " "c)
					.filler1 = StrDup(1, " "c)
					.operationID = StrDup(OPERATION_ID_LENGTH, " "c)
					.filler2 = StrDup(1, " "c)
					.memberFace = StrDup(REFERENCE_SIDE_LENGTH, " "c)
					.filler3 = StrDup(1, " "c)
					.P1lengthToMark = StrDup(P_LENGTH, " "c)
					.P2textHeight = StrDup(P_LENGTH, " "c)
					.P3scribing = StrDup(P_LENGTH, " "c)
					.P4doubleMarkDistance = StrDup(P_LENGTH, " "c)
					.P5placement = StrDup(P_LENGTH, " "c)
					.P6textDirection = StrDup(P_LENGTH, " "c)
					.filler4 = StrDup(1, " "c)
					.P7textForLabel = StrDup(TEXT_LENGTH, " "c)
					.filler5 = StrDup(12, " "c)
					' P11 is "010" for every justified label.
					.P11TextDirection = P11_TEXT_DIRECTION
					.filler6 = StrDup(1, " "c)
				End With
			Catch e As Exception
			End Try
		End Sub 'New
#End Region

#Region "Public Methods"
		'convert the structure to a fixed length string 
		Public Overrides Function ToString() As String
			Return _
			 s.partNumber & _
			 s.filler1 & _
			 s.operationID & _
			 s.filler2 & _
			 s.memberFace & _
			 s.filler3 & _
			 s.P1lengthToMark & _
			 s.P2textHeight & _
			 s.P3scribing & _
			 s.P4doubleMarkDistance & _
			 s.P5placement & _
			 s.P6textDirection & _
			 s.filler4 & _
			 s.P7textForLabel & _
			 s.filler5 & _
			 s.P11TextDirection & _
			 s.filler6
		End Function 'ToString
#End Region

	End Class 'SawFileJustifiedLabelLine

#End Region

End Class
