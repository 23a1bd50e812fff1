Option Strict On
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

''' <summary>
''' Piece used by the squaring search. Clone copies every field so trial bundles can be changed
''' freely.
''' </summary>
Public Class SquareBundlePiece
  Inherits PieceBase
  Implements ICloneable

  ''' <summary>
  ''' Only stored and copied in this class; nothing here computes it from the lengths.
  ''' </summary>
  Private pLengthRank As Integer

#Region "Constructor"
  ''' <summary>
  ''' Creates a new instance of the SquareBundlePiece Class
  ''' </summary>
  Private Sub New()
    MyBase.New()
  End Sub
#End Region 'Constructor

#Region "Public Methods"
  ''' <summary>
  ''' Creates a new instance of the SquareBundlePiece Class
  ''' </summary>
  ''' <returns>A new instance of the SquareBundlePiece Class</returns>
  Public Shared Function GetInstance() As SquareBundlePiece
    Return New SquareBundlePiece
  End Function
#End Region 'Public Methods

#Region "Public Properties"
  ''' <summary>
  ''' The ordered rank of the pieces length. Rank 1 to be the longest piece within the given bundle
  ''' </summary>
  ''' <value>Integer</value>
  ''' <returns>Integer</returns>
  Public Property LengthRank() As Integer
    Get
      Return pLengthRank
    End Get
    Set(ByVal Value As Integer)
      pLengthRank = Value
    End Set
  End Property
#End Region 'Public Properties


  Public Function Clone() As Object Implements System.ICloneable.Clone
    ' Level is copied too, so a cloned piece keeps whatever level number it carried.
    Dim newPiece As SquareBundlePiece = Me.GetInstance
    newPiece.Length = Me.Length
    newPiece.LengthRank = Me.LengthRank
    newPiece.Level = Me.Level
    newPiece.PlotLabel = Me.PlotLabel
    newPiece.PieceID = Me.PieceID
    Return newPiece
  End Function
End Class
