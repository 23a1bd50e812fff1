' Collapses a work-order collection so each distinct decimal length appears once, carrying the
' summed product quantity of its entries. Entries are copied into an ArrayList and sorted by
' decimal length so equal lengths sit together. They are then walked with a running total. When
' the length changes, the last entry of the finished group takes the total and goes into the new
' collection.
Imports System
Imports System.Collections

Public Class WOCollectionNonCuttable
    Inherits WOCollectionStrategy

#Region "Singleton Pattern"

    Private Sub New()
    End Sub

    Public Shared Function GetInstance() As WOCollectionNonCuttable
        Return NestedInstance.INSTANCE
    End Function

    Private Class NestedInstance
        Shared Sub New()
        End Sub
        Friend Shared ReadOnly INSTANCE As New WOCollectionNonCuttable
    End Class

#End Region

    ''' <summary>
    ''' Collapse WO collection for non cuttable inventory:
    ''' combine all products with same decimal length values
    ''' </summary>
    ''' <param name="woCollection">WO collection as retrieved from database</param>
    ''' <returns></returns>
    Public Overrides Function GetWOCollection(ByVal woCollection As Microsoft.VisualBasic.Collection) As Microsoft.VisualBasic.Collection
        Try

            Dim thisProductMDcopyMod As ProductMetadata
            Dim lastProductMDcopyMod As ProductMetadata

            Dim currentProductQty As Integer
            Dim firstProductMDcopyMod As Boolean
            Dim statelessProductCol As Microsoft.VisualBasic.Collection

            Dim clonedAndSortedCollection As New ArrayList

            For Each thisProductMD As ProductMetadata In woCollection
                clonedAndSortedCollection.Add(thisProductMD)
            Next

            clonedAndSortedCollection.Sort(ProductDecimalLengthComparer.GetInstance)

            statelessProductCol = New Microsoft.VisualBasic.Collection

            ' Index 0 on an empty collection throws, and the catch then makes the method return
            ' Nothing.
            lastProductMDcopyMod = CType(clonedAndSortedCollection.Item(0), ProductMetadata)
            firstProductMDcopyMod = True
            currentProductQty = 0
            For Each thisProductMDcopyMod In clonedAndSortedCollection
                'set quantity for cloned product
                If firstProductMDcopyMod Then
                    currentProductQty += lastProductMDcopyMod.Product.ProductQty
                    firstProductMDcopyMod = False
                Else
                    ' Example: lengths 10, 10, 12 with quantities 2, 3, 1 total 2 and then 5 for
                    ' length 10, so reaching 12 adds the second 10 entry with quantity 5 and
                    ' restarts the total at 1.
                    If lastProductMDcopyMod.Product.DecimalLength <> thisProductMDcopyMod.Product.DecimalLength Then
                        lastProductMDcopyMod.Product.ProductQty = currentProductQty
                        statelessProductCol.Add(lastProductMDcopyMod)
                        currentProductQty = 0
                    End If
                    lastProductMDcopyMod = thisProductMDcopyMod
                    currentProductQty += lastProductMDcopyMod.Product.ProductQty
                End If
            Next

            ' The loop adds a group only when a new length starts, so the final group is added
            ' here.
            lastProductMDcopyMod.Product.ProductQty = currentProductQty
            statelessProductCol.Add(lastProductMDcopyMod)

            Return statelessProductCol

        Catch ex As Exception
            'do nothing
        End Try

        Return Nothing

    End Function

End Class
