' Turns each prepulled piece into a pair of inventory changes and appends them to the caller's
' change list. The first change removes one piece of that length from the location it was taken
' from. The second adds the same piece at the configured prepull outfeed. The list that is passed
' in is also the one returned, so any entries already in it stay ahead of the new pairs.
Imports MimeRia.Infrastructure.bribeLioSharedServices.bribeLioSharedLibrary
Imports MimeRia.Infrastructure.bribeLioSharedServices.CollectionLib
Imports MimeRia.Infrastructure.bribeLioSharedServices.ObjectLib
Imports MimeRia.Infrastructure.bribeLioSharedServices.utility
Imports MimeRia.Infrastructure.bribeLioSharedServices.DataInterface
Imports MimeRia.Infrastructure.bribeLioSharedServices.XMLToolkit
Imports MimeRia.Infrastructure.Library
Imports MimeRia.Infrastructure.Interface

Public Class PrepullingPiecesDecorator

    Private Sub New()
    End Sub
    Public Shared Function GetInstance() As PrepullingPiecesDecorator
        Return New PrepullingPiecesDecorator
    End Function
    ''' <summary>
    ''' Works in place on thisChangeArray and returns the list unchanged when the collection is
    ''' Nothing or empty. With two prepulled pieces the list grows by four entries, in the order
    ''' subtract, add, subtract, add.
    ''' </summary>
    Public Function Decorate(ByVal thisChangeArray As ArrayList, ByVal prepullCollection As PrepulledPieceCollection) As ArrayList
        Dim prepullEnum As IEnumerator
        Dim thisPrepull As PrepulledPieceCollection.PrepulledPiece

        If Not prepullCollection Is Nothing AndAlso
           prepullCollection.PrepulledPieceCount > 0 Then
            prepullEnum = prepullCollection.GetPrepullEnum()
            While prepullEnum.MoveNext()
                thisPrepull = CType(prepullEnum.Current, PrepulledPieceCollection.PrepulledPiece)
                Dim subInventoryXForm As InvXform = InvXform.GetInstance
                subInventoryXForm.Length = thisPrepull.Product.DecimalLength
                ' A quantity of -1 with only a SourceLocation set records one piece of this length
                ' leaving the location where the prepulled inventory was found.
                subInventoryXForm.Quantity = -1
                subInventoryXForm.UOM = MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString
                subInventoryXForm.SourceLocation = thisPrepull.Product.Location
                thisChangeArray.Add(subInventoryXForm)

                ' *** Add outfeed of noncuts
                Dim addInventoryXForm As InvXform = InvXform.GetInstance
                addInventoryXForm.Length = thisPrepull.Product.DecimalLength
                addInventoryXForm.Quantity = 1
                addInventoryXForm.UOM = MimeRia.Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Description.ToString
                ' The destination is read from configuration on each pass, so every added piece
                ' goes to the same outfeed value.
                addInventoryXForm.DestLocation = ConfigValueFacade.GetInstance().GetConfigValue(Constants.Configs.PrepullingOutfeed.Name).Value
                thisChangeArray.Add(addInventoryXForm)
            End While
        End If

        Return thisChangeArray
    End Function

    Private Function IsCuttable(ByVal product As String) As Boolean
        Try
            Int32.Parse(product)
            Return True
        Catch e As Exception
            Return False
        End Try

    End Function
End Class
