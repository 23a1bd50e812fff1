''' <summary>
''' IMPORTANT !!!!!!!!!!!BEWARE: Singleton adds object to Global Data to be SERIALIZED during 
''' smooth reconcile. All objects within this collection object should be marked as such as well.
''' Another method would be to transform the contents of this Singleton at smooth reconcile point
''' for nonserializble object associated with individual pieces on the Layout and inside RAM() Model.
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class PrepulledPieceCollection

#Region "Constructor"

    ''' <summary>
    ''' Holds at most one PrepulledPiece per ProdIx. Both Add overloads reject a duplicate.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Returns a new, empty collection each call.
    ''' </summary>
    Public Shared Function GetInstance() As PrepulledPieceCollection
        Return New PrepulledPieceCollection

    End Function

#End Region

#Region "Accessors"

    Public ReadOnly Property PrepulledPieceCount() As Integer
        Get
            Return pPieceArray.Count
        End Get
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Linear scan. Returns the 0-based list position of the piece, not its ProdIx, or -1 when
    ''' none has that ProdIx.
    ''' </summary>
    Public Function CheckIfPrepulled(ByVal ProdIx As Integer) As Integer
        Dim i As Integer = 0
        Dim end_i As Integer = PrepulledPieceCount - 1
        While i <= end_i

            Dim pPiece As PrepulledPiece = CType(pPieceArray.Item(i), PrepulledPiece)
            If pPiece.ProdIx = ProdIx Then
                Return i
            End If
            i += 1
        End While
        Return -1
    End Function

    ''' <summary>
    ''' Returns Nothing when ProdIx has not been prepulled.
    ''' </summary>
    Public Function GetProductForPrepull(ByVal ProdIx As Integer) As Product

        If (CheckIfPrepulled(ProdIx) >= 0) Then
            Return CType(pPieceArray.Item(CheckIfPrepulled(ProdIx)), PrepulledPiece).Product
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns False and leaves the list unchanged when ProdIx is already present.
    ''' </summary>
    Public Function AddPrepulledPiece(ByVal ProdIx As Integer, ByVal thisProduct As Product) As Boolean
        If CheckIfPrepulled(ProdIx) = -1 Then
            Dim pPiece As New PrepulledPiece
            With pPiece
                .ProdIx = ProdIx
                .Product = thisProduct
            End With

            pPieceArray.Add(pPiece)
            Return True
        End If
        Return False
    End Function

    Public Function AddPrepulledPiece(ByVal prepull As PrepulledPiece) As Boolean
        If CheckIfPrepulled(prepull.ProdIx) = -1 Then
            pPieceArray.Add(prepull)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' ProdIx is unique in the list, so at most one entry is removed.
    ''' </summary>
    Public Function RemovePrepulledPiece(ByVal ProdIx As Integer) As Boolean
        If CheckIfPrepulled(ProdIx) >= 0 Then
            pPieceArray.RemoveAt(CheckIfPrepulled(ProdIx))
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty enumerator, when there are no pieces, so callers must
    ''' check the count first. Items are boxed structures, so changing an unboxed copy does not
    ''' change the stored piece.
    ''' </summary>
    Public Function GetPrepullEnum() As IEnumerator
        If (PrepulledPieceCount > 0) Then
            Return pPieceArray.GetEnumerator
        End If
        Return Nothing
    End Function

#End Region

#Region "Inner Class - Prepulled Piece"

    <Serializable()> _
    Public Structure PrepulledPiece
        Implements ICloneable

#Region "Accessors"

        ''' <summary>
        ''' Note that this index is 1 relative instead of 0 relative.
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Public Property ProdIx() As Integer
            Get
                Return pProdIx
            End Get
            Set(ByVal Value As Integer)

                If Value < 1 Then
                End If

                pProdIx = Value

            End Set
        End Property

        Public Property Product() As Product
            Get
                Return pProduct
            End Get
            Set(ByVal Value As Product)
                pProduct = Value
            End Set
        End Property

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Copies ProdIx and clones the Product, so the copy shares no Product with the source.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone

            Dim thisClown As New PrepulledPiece
            With thisClown

                .ProdIx = Me.ProdIx
                .Product = Me.Product.Clone

            End With

            Return thisClown

        End Function

#End Region

#Region "Field Variables"

        '1 relative index of prepulled piece
        Private pProdIx As Integer

        Private pProduct As Product

#End Region

    End Structure

#End Region

#Region "Pointers to Peer Implmentation"

    Private pPieceArray As New ArrayList

#End Region

End Class
