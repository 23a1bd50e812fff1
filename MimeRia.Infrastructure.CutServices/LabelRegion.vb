' Holds the labels placed along one region of a part. A new label is accepted only when it fits
' inside the region length and collides with none already placed. Setting Length places front and
' rear guard band spacers at the two ends, so later labels must stay clear of them. The reference
' corner, side and position are stored for callers and are not used here.
Imports System.Collections
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface.Constants

Public Class LabelRegion

#Region "     Private Variables     "

    ''' <summary>
    ''' This is the live list returned by Labels, so items added through that property skip the
    ''' collision and overrun checks.
    ''' </summary>
    Private _myLabels As ArrayList = New ArrayList
    Private _frontGuardband As ILabel
    Private _rearGuardband As ILabel
    Private _regionLength As Double
    Private _regionHeight As Double
    Private pReferenceSide As Integer
    Private _referenceCorner As Integer
    Private _referencePosX As Double
    Private _referencePosY As Double

#End Region

#Region "     Private Methods     "

    Private Sub New()
    End Sub

#End Region

#Region "     Public Methods     "

    Public Overloads Shared Function GetInstance() As LabelRegion

        Return New LabelRegion

    End Function

    Public ReadOnly Property Labels() As ArrayList

        Get
            Return Me._myLabels
        End Get

    End Property

    Public Property ReferenceSide() As Integer
        Get
            Return pReferenceSide
        End Get
        Set(ByVal Value As Integer)
            pReferenceSide = Value
        End Set
    End Property

    Public Property Height() As Double

        Get
            Return Me._regionHeight
        End Get

        Set(ByVal Value As Double)
            Me._regionHeight = Value
        End Set

    End Property

    Public Property Length() As Double

        Get
            Return Me._regionLength
        End Get

        Set(ByVal Value As Double)
            Me._regionLength = Value
            ' The guard bands follow the length, so setting it again moves them instead of adding more.
            _myLabels.Remove(_frontGuardband)
            _myLabels.Remove(_rearGuardband)
            SetFrontGuardband()
            SetRearGuardband()
        End Set

    End Property

    Public Property RegionRefCorner() As Integer

        Get
            Return Me._referenceCorner
        End Get

        Set(ByVal Value As Integer)
            Me._referenceCorner = Value
        End Set

    End Property

    Public Property RegionRefX() As Double

        Get
            Return Me._referencePosX
        End Get

        Set(ByVal Value As Double)
            Me._referencePosX = Value
        End Set

    End Property

    Public Property RegionRefY() As Double

        Get
            Return Me._referencePosY
        End Get

        Set(ByVal Value As Double)
            Me._referencePosY = Value
        End Set

    End Property

    Public Function AddLabel(ByVal thisLabel As ILabel) As Boolean

        ' Both checks always run because And does not short-circuit, so a collision is logged even
        ' for a label that also overruns. Returns True only when the label was stored.
        If (Not CheckForCollisions(thisLabel)) And (Not CheckForOverrun(thisLabel)) Then

            _myLabels.Add(thisLabel)
            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' The front guard band sits at RefX 0 with the configured width. A width of 0 adds nothing,
    ''' and like any label it is dropped if it overruns the region or collides with a placed label.
    ''' </summary>
    Private Sub SetFrontGuardband()

        Dim guardband As BoardSpacer = BoardSpacer.GetInstance
        guardband.Build("", 0, CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.PartFrontGuardband.Name).Value, Double), LabelTypes.BoardSpacer)
        _frontGuardband = guardband
        If guardband.LabelLength > 0 Then AddLabel(guardband)

    End Sub

    Private Sub SetRearGuardband()

        Dim guardband As BoardSpacer = BoardSpacer.GetInstance
        guardband.Build("", 0, CType(ConfigValueFacade.GetInstance.GetConfigValue(Configs.PartRearGuardband.Name).Value, Double), LabelTypes.BoardSpacer)
        ' Example: a region length of 100 and a rear width of 3 put the rear band at 97, covering
        ' 97 to 100. If it comes within the padding of the front band, the collision check rejects
        ' it.
        guardband.LabelRefX = Me.Length - guardband.LabelLength
        _rearGuardband = guardband
        If guardband.LabelLength > 0 Then AddLabel(guardband)

    End Sub

    ''' <summary>
    ''' Scans the placed labels in order and stops at the first one that intersects. The log level
    ''' is 2, or 3 when extended logging is configured.
    ''' </summary>
    Private Function CheckForCollisions(ByVal thisLabel As ILabel) As Boolean

        Dim collisionLogLevel As Integer = 2

        If CType(ConfigValueFacade.GetInstance.GetConfigValue( _
                            Configs.ExtendedBLIPLogging.Name).Value, Boolean) Then
            collisionLogLevel = 3
        End If

        For Each aLabel As ILabel In _myLabels

            If aLabel.IntersectsWith(thisLabel) Then

                LogMsg("Label collides with existing label " & aLabel.LabelValue & " at " & aLabel.LabelRefX.ToString & ".", collisionLogLevel)
                Return True

            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' A label fits when it starts at or after 0 and ends at or before Length. With length 100, a
    ''' label at 95 of length 5 fits, but one of length 6 overruns.
    ''' </summary>
    Private Function CheckForOverrun(ByVal thisLabel As ILabel) As Boolean

        If (thisLabel.LabelRefX >= 0) And (thisLabel.LabelRefX + thisLabel.LabelLength <= Me.Length) Then

            Return False

        End If

        Return True

    End Function

    Protected Overloads Function LogMsg(ByVal msg As String, Optional ByVal logLevel As Integer = 2) As Boolean

    End Function

#End Region

End Class
