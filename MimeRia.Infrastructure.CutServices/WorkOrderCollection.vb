''' <summary>
''' One shared instance; every caller sees and changes the same public fields.
''' </summary>
Public Class WorkOrderDataModel
    Public memStream As System.IO.MemoryStream
    Public XmlDataSet As XMLDataSet
    Public XmlDataSetDefaultView As XMLDataSet
    Public fullyQualifiedName As String
    Public ProductRecipeResults As ProductRecipeResults = MimeRia.Infrastructure.CutServices.ProductRecipeResults.GetInstance
    'For Iterating through the work orders, leave equal to nothing if you don't want to
    Public SelectedWOIter As System.Xml.XPath.XPathNodeIterator

    'Singleton pattern and with shared variable for dataset
    Private Sub New()
    End Sub
    ''' <summary>
    ''' The runtime's type initializer creates the instance once, on first use of this nested
    ''' class.
    ''' </summary>
    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As New WorkOrderDataModel
    End Class
    Public Shared Function GetInstance() As WorkOrderDataModel
        Return NestedInstance.INSTANCE
    End Function
    ''' <summary>
    ''' XmlDataSet must be set before saving. The name is stored first, so it changes even if
    ''' the save fails.
    ''' </summary>
    Public Sub Save(ByVal fullyQualifiedName As String)
        Me.fullyQualifiedName = fullyQualifiedName
        Me.XmlDataSet.saveXML(fullyQualifiedName)
    End Sub
End Class

Public Class WorkOrderDataModelHardCodedTemplate

    Private WOmemStream As System.IO.MemoryStream
    Private XmlFilenames As System.Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' The collection is kept by reference, so later changes to it affect which schema file is
    ''' used.
    ''' </summary>
    Public Sub New(ByRef XmlFilenames As System.Collections.Specialized.NameValueCollection)
        Me.XmlFilenames = XmlFilenames
    End Sub
    ''' <summary>
    ''' Builds an empty work order collection in memory and loads it against the schema named by
    ''' the "WorkOrderSchema" entry. If loading fails, the exception is passed to the caller.
    ''' </summary>
    Public Sub Build(ByRef dataset As XMLDataSet)

        Dim sw As System.IO.StreamWriter = Nothing

        ' If we are allowing the user to create a new work order in tempates, we do not want to have to hardcode for every schema change
        ' we make. We really want the template's schema file to determine what it will allow in the way of data, so we want the template
        ' to always to be in sync with the schema. So, we will create a new work order collection according to what is in the schema
        ' today. Be sure and change this for new fields as they come, and to allow for multiple work orders instead of one as currently shown.
        WOmemStream = New System.IO.MemoryStream

        Try
            ' sw is not closed: closing a StreamWriter also closes WOmemStream, which is
            ' passed to the dataset below.
            sw = New System.IO.StreamWriter(WOmemStream)

        Catch ex As Exception

        End Try

        sw.WriteLine("<xs:workOrders xmlns:xs='http://www/JalraRix.com/TJ-OptiFab/workOrder' xsi:schemaLocation='http://www/JalraRix.com/TJ-OptiFab/workOrder workOrder.xsd' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance'>  ")
        sw.WriteLine("</xs:workOrders>")
        ' Flush moves the buffered text into the stream before it is read.
        sw.Flush()

        ' Rewinds so the dataset reads from the start.
        WOmemStream.Position = 0

        Try
            dataset = New XMLDataSet(XmlFilenames.Item("WorkOrderSchema"), WOmemStream)
        Catch ex As Exception
            Throw

        End Try

    End Sub

    Public Sub WorkOrderDataModelHardCodedTemplateFromFile(ByRef dataset As XMLDataSet)

        ' If we are allowing the user to create a new work order in tempates, we do not want to have to hardcode for every schema change
        ' we make. We really want the template's schema file to determine what it will allow in the way of data, so we want the template
        ' to always to be in sync with the schema. So, we will create a new work order collection according to what is in the schema
        ' today. Be sure and change this for new fields as they come, and to allow for multiple work orders instead of one as currently shown.

        Try
            ' The file name is relative, so it resolves against the current working directory.
            ' Failures are passed to the caller.
            dataset = New XMLDataSet(XmlFilenames.Item("WorkOrderSchema"), "TestWorkOrder.xml")
        Catch ex As Exception
            Throw

        End Try

    End Sub
End Class
