Imports MimeRia.Infrastructure.bribeLioSharedServices
Imports System.Configuration.ConfigurationManager
Imports MimeRia.Infrastructure.Interface.Constants.Configs
Imports MimeRia.Infrastructure.Library


Public Class BlockingPanelOptionUtil

    'precision
    Public Const err As Double = 0.01
    Public Const precison As Double = 1.59


    Private Const user As String = "User ID=" + "OptiFabApp;"
    Private Const pwd As String = "Password=" + "PLACEHOLDER_PASSWORD;"




    ''' <summary>
    ''' Get the size of pre-defined blocking panel in mm
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetBlockingPanelSize() As Double
        Dim bpSize As String = ConfigValueFacade.GetInstance.GetConfigValue(BlockingPanelSize.Name).Value
        Return ConvertSizeToMM(bpSize)
    End Function


    ''' <summary>
    ''' Get the high water mark of blocking panel requirement in mm
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetBlockingPanelHighWaterMark() As Double
        Dim bpHighWaterMark As String = ConfigValueFacade.GetInstance.GetConfigValue(BlockingPanelHighWaterMark.Name).Value
        Return ConvertSizeToMM(bpHighWaterMark)
    End Function

    ''' <summary>
    ''' Return the high water mark requirement for a prepulling order in mm.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPrepullingHighWaterMark() As Double
        Dim pbpHighWaterMark As String = ConfigValueFacade.GetInstance.GetConfigValue(PrepullingHighWaterMark.Name).Value
        Return ConvertSizeToMM(pbpHighWaterMark)
    End Function


    ''' <summary>
    ''' This function takes a size string such as "4-6"/6-0" or "5-4 7/16"
    ''' and return the corresponding value in mm
    ''' </summary>
    ''' <param name="sizeInImperial"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertSizeToMM(ByVal sizeInImperial As String) As Double
        Dim length As Double
        ' Dashes become spaces before parsing, so "4-6" is read as "4 6"; taken as 4 ft 6 in that
        ' is 54 in, which converts to 1371.6 mm.
        Dim sizeStr As String = sizeInImperial.Replace("-", " ")
        length = CType(UOM.StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(sizeStr, ""), Double)
        length = UOM.UnitConversion.GetInstance.Convert(length, UOM.UOM.inch.Description.ToString, UOM.UOM.millimeter.Description.ToString)
        Return length
    End Function

    ''' <summary>
    ''' Return true if the MaterialListNode has neither a cutting nor a marking operation, 
    ''' false otherwise.
    ''' </summary>
    ''' <param name="materialListNode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsQualifiedForPrepulling(ByVal materialListNode As Xml.XmlNode) As Boolean

        ' Only the presence of each element counts, even when it is empty; only the first match is
        ' taken.
        Dim cutOpNode As Xml.XmlNode = materialListNode.SelectNodes("cuttingOperations").Item(0)
        Dim markOpNode As Xml.XmlNode = materialListNode.SelectNodes("markingOperations").Item(0)

        ' Both operations must be absent; either one alone disqualifies the node.
        If cutOpNode Is Nothing AndAlso markOpNode Is Nothing Then
            Return True
        End If

        Return False
    End Function


    Public Shared Function GetBlockingPanelLabel() As String

        Dim bpLabelPrefix As String
        Dim bpLabel As String

        ' The setting's value is used directly as the condition, so it must convert to Boolean.
        If ConfigValueFacade.GetInstance.GetConfigValue(BlockingPanelHoles.Name).Value Then
            bpLabelPrefix = ConfigValueFacade.GetInstance.GetConfigValue(BlockingPanelHoleLabel.Name).Value
        Else
            bpLabelPrefix = ConfigValueFacade.GetInstance.GetConfigValue(BlockingPanelLabel.Name).Value
        End If


        ' A missing or whitespace-only prefix gives the raw configured size text alone, not a
        ' value in mm.
        If bpLabelPrefix Is Nothing OrElse Trim(bpLabelPrefix).Length = 0 Then
            bpLabel = ConfigValueFacade.GetInstance.GetConfigValue(BlockingPanelSize.Name).Value
        Else
            bpLabel = bpLabelPrefix + ConfigValueFacade.GetInstance.GetConfigValue(BlockingPanelSize.Name).Value
        End If

        Return bpLabel
    End Function

    Public Shared Function GetElrotixPlotLabel(ByVal length As Double) As String

        Dim elrotixPrefix As String = ConfigValueFacade.GetInstance.GetConfigValue(ElrotixLabel.Name).Value
        If elrotixPrefix Is Nothing OrElse Trim(elrotixPrefix).Length = 0 Then
            Return GetRoundedFeetLength(length)
        Else
            Return elrotixPrefix + GetRoundedFeetLength(length)
        End If
    End Function


    Public Shared Function GetRoundedFeetLength(ByVal length As Double) As String

        ' Negative lengths give "n/a"; zero is still formatted.
        If length < 0 Then
            Return "n/a"
        End If

        ' Rounds down to whole feet before formatting: 1400 mm / 25.4 / 12 = 4.59, floored to 4,
        ' times 304.8 is 1219.2 mm, or 48 in.
        Return UOM.StringDimenConvert.GetInstance.FormatInchesToFootInchSixteenths( _
        UOM.UnitConversion.GetInstance.Convert( _
        ((Math.Floor(length / 25.4 / 12)) * 25.4 * 12), _
        UOM.UOM.millimeter.Description.ToString, _
        UOM.UOM.inch.Description.ToString))

    End Function


    Public Shared Function GetActualFeetLength(ByVal length As Double) As String

        If length < 0 Then
            Return "n/a"
        End If

        Return UOM.StringDimenConvert.GetInstance.FormatInchesToFootInchSixteenths( _
        UOM.UnitConversion.GetInstance.Convert( _
        length, _
        UOM.UOM.millimeter.Description.ToString, _
        UOM.UOM.inch.Description.ToString))

    End Function

    Public Shared Function GetElrotixMemberLabel(ByVal length As Double) As String
        Dim elrotixLengthType As ElrotixPrintLengthType.Names = ElrotixPrintLengthType.EnumName(ConfigValueFacade.GetInstance.GetConfigValue([Interface].Constants.Configs.ElrotixPrintLengthType.Name).Value)
        Dim elrotixPrefix As String = ConfigValueFacade.GetInstance.GetConfigValue(ElrotixLabel.Name).Value

        Dim lengthStr As String = Nothing


        ' Any other configured type leaves lengthStr as Nothing, so the label is the prefix alone
        ' or Nothing.
        Select Case elrotixLengthType
            Case ElrotixPrintLengthType.Names.DropLabelUseRoundedLength
                lengthStr = GetRoundedFeetLength(length)
            Case ElrotixPrintLengthType.Names.DropLabelUseActualLength
                lengthStr = GetActualFeetLength(length)
        End Select


        If elrotixPrefix Is Nothing OrElse Trim(elrotixPrefix).Length = 0 Then
            Return lengthStr
        Else
            Return elrotixPrefix + lengthStr
        End If
    End Function


    Public Shared Function GetBPRWPlotLabelPrintLocation() As String
        Return ConfigValueFacade.GetInstance.GetConfigValue(PlotLabelLocationMM.Name).Value
    End Function


    ''' <summary>
    ''' Two lengths count as equal when they format to the same feet-inch-sixteenths text, so
    ''' differences smaller than a sixteenth are ignored.
    ''' </summary>
    Public Shared Function IsDecimalLengthInFeetInchIdenfical(ByVal sourceLength As Double, ByVal destLength As Double) As Boolean
        'convert both length to feet, inch and sixteenth in string
        Dim sourceLengthstr As String = UOM.StringDimenConvert.GetInstance.FormatInchesToFootInchSixteenths( _
                    UOM.UnitConversion.GetInstance.Convert( _
                    sourceLength, _
                    UOM.UOM.millimeter.Description.ToString, _
                    UOM.UOM.inch.Description.ToString))

        Dim destLengthstr As String = UOM.StringDimenConvert.GetInstance.FormatInchesToFootInchSixteenths( _
                    UOM.UnitConversion.GetInstance.Convert( _
                    destLength, _
                    UOM.UOM.millimeter.Description.ToString, _
                    UOM.UOM.inch.Description.ToString))

        If sourceLengthstr.Equals(destLengthstr) Then
            Return True
        End If

        Return False
    End Function


    ''' <summary>
    ''' Since the decimal fraction of a measurement is truncated due to the conversions,
    ''' the decimal value becomes inaccurate.  Verifying if the newValue differs by a small 
    ''' accepted precision from orgValue
    ''' </summary>
    ''' <param name="orgVal"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAlignedDecimalLength(ByVal orgVal As Double) As Double
        'convert the length to feet, inch and sixteenth in string        
        Dim lengthStr As String = UOM.StringDimenConvert.GetInstance.FormatInchesToFootInchSixteenths( _
                    UOM.UnitConversion.GetInstance.Convert( _
                    orgVal, _
                    UOM.UOM.millimeter.Description.ToString, _
                    UOM.UOM.inch.Description.ToString))


        ' Parsing the formatted text back gives the length snapped to the sixteenths the formatter
        ' produced.
        Dim alignedDecimalValue As Double = CType(UOM.StringDimenConvert.GetInstance.ParseFootInchSixteenthsToInches(lengthStr, ""), Double)
        alignedDecimalValue = UOM.UnitConversion.GetInstance.Convert(alignedDecimalValue, UOM.UOM.inch.Description.ToString, UOM.UOM.millimeter.Description.ToString())
        ' IEEERemainder measures the distance to the nearest multiple of err, so this rounds to
        ' 0.01 mm: 1371.606 has remainder -0.004 and becomes 1371.61.
        alignedDecimalValue = alignedDecimalValue - (System.Math.IEEERemainder(alignedDecimalValue, err))


        Return alignedDecimalValue

    End Function

    ''' <summary>
    ''' Return the waste length
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetWasteLength() As Double

        Dim sawKerf As Double
        ' Both settings are converted with CType, so a non-numeric value throws instead of
        ' defaulting.
        Dim wasteLengthFromConfig As Double = CType(ConfigValueFacade.GetInstance.GetConfigValue(WasteLength.Name).Value, Double)

        sawKerf = CType(ConfigValueFacade.GetInstance.GetConfigValue(HundeggerSawKerf.Name).Value, Double)

        ' The waste length is never less than one saw kerf: waste 2 with kerf 4.8 returns 4.8.
        If wasteLengthFromConfig < sawKerf Then
            Return sawKerf
        Else
            Return wasteLengthFromConfig
        End If

    End Function

    ''' <summary>
    ''' Return the database user for connecting to any projects or OrderUtil database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetDBUser() As String
        Return user
    End Function

    ''' <summary>
    ''' Return the database password for connecting to any projects or OrderUtil database.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPWD() As String
        Return pwd
    End Function

    ''' <summary>
    ''' Return the connection String
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetConnectionString() As String
        ' Returns Nothing when the "dsn" app setting is missing.
        Return AppSettings("dsn")
    End Function
End Class
