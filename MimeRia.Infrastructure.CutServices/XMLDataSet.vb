' Wraps an XmlDataDocument so XML can be loaded from a file path or a MemoryStream, optionally
' with an XSD schema that first shapes the document's relational DataSet and is then used to
' validate the XML. Every Load call builds a fresh document and records the schema path, file path
' or stream in fields that later validation reuses. The combined loaders run in a fixed order:
' schema into the DataSet, then the XML, then validation. The loaded document can then be queried
' by XPath, saved, transformed with XSLT into a file, stream or string, or shown in a WinForms
' TreeView, either by following DataSet relations or by walking the XML nodes.
Option Strict Off
Option Explicit On
Imports System.Text
Imports System.io
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.Windows.Forms

Public Class XMLDataSet

    ''' <summary>
    ''' Creates an empty document so that XmlDataDoc is not Nothing before any Load call.
    ''' </summary>
    Public Sub New()
        XmlDataDoc = New XmlDataDocument
    End Sub


    ''' <summary>
    ''' The string is a file path or URI passed to XmlDataDocument.Load, not XML text.
    ''' </summary>
    Public Sub New(ByRef xml As String)

        Me.LoadFilename(xml)

    End Sub

    ''' <summary>
    ''' The caller's stream is kept by reference, not copied, and is rewound during loading and
    ''' again during validation.
    ''' </summary>
    Public Sub New(ByRef xmlStream As MemoryStream)

        Me.LoadMemoryStream(xmlStream)

    End Sub

    ''' <summary>
    ''' The schema argument is the path of an XSD file; the XML is loaded and validated against it.
    ''' </summary>
    Public Sub New(ByRef schema As String, ByRef xml As String)

        Me.LoadSchemaAndFilename(schema, xml)

    End Sub

    Public Sub New(ByRef schema As String, ByRef xmlStream As MemoryStream)

        Me.LoadSchemaAndMemoryStream(schema, xmlStream)

    End Sub

    ''' <summary>
    ''' Each call returns a new, independent instance, not a shared one.
    ''' </summary>
    Public Shared Function GetInstance() As XMLDataSet
        Return New XMLDataSet
    End Function


#Region "Public Properties & Variables"

    ''' <summary>
    ''' Replacing the document here leaves the recorded file path, stream and namespace manager
    ''' unchanged; createXPathNav detects the new document through its NameTable.
    ''' </summary>
    Public Property XmlDataDoc() As XmlDataDocument
        Get
            Return _xmlDataDoc
        End Get
        Set(ByVal value As System.Xml.XmlDataDocument)
            _xmlDataDoc = value
        End Set
    End Property

    ''' <summary>
    ''' Written by validateXMLAgainstSchema and stays False until validation has run.
    ''' </summary>
    Public Property schemaIsValid() As Boolean
        Get
            Return _schemaIsValid
        End Get
        Set(ByVal Value As Boolean)
            _schemaIsValid = Value
        End Set
    End Property

    ''' <summary>
    ''' Also written by addNamespace with the prefix it registers.
    ''' </summary>
    Public Property prefix() As String
        Get
            Return _prefix
        End Get
        Set(ByVal Value As String)
            _prefix = Value
        End Set
    End Property

#End Region

#Region "Public Load Functions"

    Public Function LoadFilename(ByVal filename As String) As Boolean

        ' _xml is kept so validation can reread the same file, and it is never cleared, so
        ' validation keeps preferring this file even after a later stream load on the same
        ' instance.
        Me._xml = filename
        ' A parse error, or a missing or unreadable file, throws; whenever this returns, the
        ' result is True.
        Me._xmlDataDoc = New XmlDataDocument

        loadStrXML()

        Return True

    End Function

    ''' <summary>
    ''' Always returns True when it returns at all; a parse error from loadStreamXML reaches the
    ''' caller.
    ''' </summary>
    Public Function LoadMemoryStream(ByRef memStream As MemoryStream) As Boolean

        'read memory stream into dataset / xml data doc
        Me._streamXML = memStream
        Me._xmlDataDoc = New XmlDataDocument

        loadStreamXML()

        Return True

    End Function


    ''' <summary>
    ''' A schema that fails to load is silently skipped, and the XML still loads; the validation
    ''' outcome goes only to schemaIsValid, because the function itself always returns True.
    ''' </summary>
    Public Function LoadSchemaAndFilename(ByVal schema As String, ByVal filename As String) As Boolean

        Me._schema = schema
        Me._xml = filename

        Me._xmlDataDoc = New XmlDataDocument

        'Load output schema
        loadSchemaIntoDataSet()

        'Load output XML
        loadStrXML()

        'validate output XML
        validateXMLAgainstSchema()

        Return True

    End Function

    ''' <summary>
    ''' Same order as LoadSchemaAndFilename, but the XML comes from the caller's stream.
    ''' </summary>
    Public Function LoadSchemaAndMemoryStream(ByVal schema As String, ByRef memStream As MemoryStream) As Boolean

        Me._schema = schema
        Me._streamXML = memStream

        Me._xmlDataDoc = New XmlDataDocument

        'Load output schema
        loadSchemaIntoDataSet()

        'Load output XML
        loadStreamXML()

        'validate output XML
        validateXMLAgainstSchema()

        Return True

    End Function

#End Region

#Region " Read/Load Functions "
    ''' <summary>
    ''' Reads the XSD at _schema into the document's DataSet; any failure, such as a missing file or
    ''' an invalid schema, is swallowed and leaves the DataSet unchanged, and the Finally block
    ''' still closes the reader.
    ''' </summary>
    Public Sub loadSchemaIntoDataSet()

        Dim reader As StreamReader = Nothing

        Try

            reader = New StreamReader(Me._schema)
            Me._xmlDataDoc.DataSet.ReadXmlSchema(reader)

        Catch ex As Exception

        Finally

            If reader IsNot Nothing Then reader.Close()

        End Try

    End Sub

    Public Sub loadStrXML()
        Try

            ' With no resolver, external DTDs and entities referenced by the document are not
            ' fetched during Load.
            Me._xmlDataDoc.XmlResolver = Nothing
            Me._xmlDataDoc.Load(Me._xml)

        Catch e As XmlException

            ' Handle the XmlException here.
            Throw

        End Try

    End Sub


    ''' <summary>
    ''' Flush and rewinding to position 0 let a stream the caller has just written, and whose
    ''' position sits at its end, load from its first byte.
    ''' </summary>
    Public Sub loadStreamXML()

        Try
            'load the stream into XMLDataDocument
            Me._streamXML.Flush()
            'reset the reader to the begin of the stream before passing it to the
            'document.Load()
            Me._streamXML.Position = 0
            Me._xmlDataDoc.XmlResolver = Nothing
            Me._xmlDataDoc.Load(Me._streamXML)

        Catch e As XmlException

            ' On a parse error, the full stream contents are written to this file in the current
            ' working directory, overwriting any earlier copy, and the exception is rethrown;
            ' WriteTo copies from the start no matter where Position is.
            Dim fileName As String = "BADloadStreamXML.txt"

            Using writer As New StreamWriter(fileName)
                Me._streamXML.WriteTo(writer.BaseStream)
            End Using
            Throw


        End Try

    End Sub

#End Region

#Region " Validation Functions "

    ''' <summary>
    ''' Reads the whole document through a validating XmlReader; ValidationHandler throws on the
    ''' first Error-severity event, and the catch turns that exception, or any other, into False.
    ''' Warnings are not reported, so a document with no schema added and unknown elements still
    ''' yields True.
    ''' </summary>
    Public Function validateXMLAgainstSchema() As Boolean

        Dim b As Byte()
        Dim isValid As Boolean

        Dim settings As XmlReaderSettings = New XmlReaderSettings

        'If there is a Me._xml string, use that
        'instead of the _streamXML object.
        Dim ms As MemoryStream = Nothing
        Try


            ' The file branch rereads the file from disk, encodes its text as UTF-8 and validates
            ' those bytes, not the document already loaded in memory.
            If Me._xml IsNot Nothing Then
                'setup reader
                b = System.Text.Encoding.UTF8.GetBytes(File.ReadAllText(Me._xml))
                ms = New MemoryStream(b)

                settings.ValidationType = ValidationType.Schema
                If Me._schema IsNot Nothing Then settings.Schemas.Add(Nothing, Me._schema)
                AddHandler settings.ValidationEventHandler, AddressOf ValidationHandler

                Dim reader As XmlReader = XmlReader.Create(ms, settings)

                While reader.Read

                End While

                reader.Close()

                isValid = True

            ElseIf Me._streamXML.Length > 0 Then
                'setup reader
                Me._streamXML.Position = 0 'reset to original position

                ' The stream branch runs only when no file path was ever recorded and the stream
                ' is not empty; an unset stream throws on Length, and the catch turns that into
                ' False.
                settings.ValidationType = ValidationType.Schema
                If Me._schema IsNot Nothing Then settings.Schemas.Add(Nothing, Me._schema)
                AddHandler settings.ValidationEventHandler, AddressOf ValidationHandler

                Dim reader As XmlReader = XmlReader.Create(Me._streamXML, settings)

                While reader.Read

                End While

                reader.Close()

                isValid = True

            Else
                ' A stream with zero bytes gives False without any reading.
                isValid = False

            End If

        Catch ex As Exception

            isValid = False

        End Try

        ' Stored so callers of the Load functions, which always return True, can read the result.
        Me.schemaIsValid = isValid

        Return isValid

    End Function

    ''' <summary>
    ''' Only errors fail validation; warnings pass through, and the thrown exception ends the Read
    ''' loop in validateXMLAgainstSchema.
    ''' </summary>
    Private Shared Sub ValidationHandler(ByVal sender As Object, ByVal args As ValidationEventArgs)
        If args.Severity = XmlSeverityType.Error Then Throw args.Exception
    End Sub

#End Region

#Region " XPath Functions  "
    ''' <summary>
    ''' The result type follows the expression: a node-set gives an iterator, a number gives a
    ''' Double, and text or a test gives a String or Boolean. For example, "count(//Defect)" on a
    ''' document with three Defect elements gives 3.0. Any failure, such as an invalid expression,
    ''' returns Nothing.
    ''' </summary>
    Public Function XPathEvaluate(ByRef expression As String, Optional ByRef sortExpression As String = "") As Object

        Try

            createXPathNav()
            ' The navigator is reused for every query on the same document.
            Dim expr As XPathExpression = _navigator.Compile(expression)

            If sortExpression.Length > 0 Then
                ' Sorting is ascending and compares keys as text, so the values "10" and "9" come
                ' out as "10" first.
                expr.AddSort(sortExpression, XmlSortOrder.Ascending, XmlCaseOrder.None, "", XmlDataType.Text)
            End If

            Return _navigator.Evaluate(expr)

        Catch ex As Exception

        End Try

        Return Nothing

    End Function


    ''' <summary>
    ''' The returned iterator has already been moved to the first match, so Current is that match
    ''' and a further MoveNext goes to the second. Nothing is returned when there is no match or the
    ''' expression fails, and the iterator is also stored in _nodeIterator.
    ''' </summary>
    Public Function XPathSelect(ByRef expression As String, Optional ByRef sortExpression As String = "") As XPathNodeIterator

        Try
            createXPathNav()
            Dim expr As XPathExpression = _navigator.Compile(expression)

            If sortExpression.Length > 0 Then
                expr.AddSort(sortExpression, XmlSortOrder.Ascending, XmlCaseOrder.None, "", XmlDataType.Text)
            End If

            _nodeIterator = _navigator.Select(expr)
            ' Make sure we got something
            If _nodeIterator.MoveNext Then
                Return _nodeIterator
            End If
        Catch ex As Exception
        End Try

        Return Nothing
    End Function

#End Region

#Region " Save Document Functions "

    ''' <summary>
    ''' Writes the in-memory document, including edits made through the DataSet, to the given path.
    ''' </summary>
    Public Sub saveXML(ByRef outputFile As String)

        ' Exceptions are passed on to the caller.
        Try

            'save XML to desired location
            Me._xmlDataDoc.Save(outputFile)


        Catch ex As Exception
            Throw

        End Try

    End Sub


    ''' <summary>
    ''' Errors are swallowed, and the caller's stream is left positioned after the written data.
    ''' </summary>
    Public Sub saveXMLtoStream(ByRef xmlStream As MemoryStream)

        Try

            'save XML to desired location
            Me._xmlDataDoc.Save(xmlStream)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tables appear in this DataSet only if a schema was loaded into it before the XML.
    ''' </summary>
    Public Function dataSet() As DataSet

        Dim ds As DataSet = XmlDataDoc.DataSet

        Return ds

    End Function

    ''' <summary>
    ''' Loads the stylesheet from a path and writes UTF-8 output to outputFile; the writer is closed
    ''' in Finally even when loading or transforming throws.
    ''' </summary>
    Public Sub transformXML(ByRef transXSLT As String, ByRef outputFile As String, Optional ByRef xal As XsltArgumentList = Nothing)

        Dim myXslTrans As XslCompiledTransform = New XslCompiledTransform
        Dim myWriter As XmlTextWriter = Nothing

        Try

            myXslTrans.Load(transXSLT)
            myWriter = New XmlTextWriter(outputFile, System.Text.Encoding.UTF8)
            myXslTrans.Transform(Me.XmlDataDoc, xal, myWriter)

        Catch ex As Exception
            Throw

        Finally

            If myWriter IsNot Nothing Then myWriter.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Returns a new stream filled with the transform output and owned by the caller.
    ''' </summary>
    Public Function streamTransformXML(ByRef transXSLT As String, Optional ByRef xal As XsltArgumentList = Nothing) As MemoryStream

        'Try transforming with what has been processed so far
        Dim myXslTrans As XslCompiledTransform = New XslCompiledTransform
        Dim myXPathDoc As XPathDocument = Nothing
        Dim transReader As XmlTextReader = Nothing
        Dim myWriter As XmlTextWriter = Nothing
        Dim ms As MemoryStream = New MemoryStream

        Try

            transReader = New Xml.XmlTextReader(transXSLT)
            myXslTrans.Load(transReader)

            myXslTrans.Transform(Me.XmlDataDoc, xal, ms)


        Catch ex As Exception
            Throw

        Finally
            transReader.Close()
        End Try

        'ms (MemoryStream) is automatically populated by myXslTrans.Transform() call above
        ms.Flush()
        ' Rewound so the caller reads the transform output from the start; if loading or
        ' transforming fails, the exception reaches the caller instead.
        ms.Position = 0

        Return ms

    End Function

    ''' <summary>
    ''' Reads the whole transform output into one string; StreamReader picks the encoding from a
    ''' byte-order mark and otherwise reads UTF-8.
    ''' </summary>
    Public Function stringTransformXML(ByRef transXSLT As String, Optional ByRef xal As XsltArgumentList = Nothing) As String

        Dim reader As StreamReader = Nothing
        Dim strXML As String

        Try
            reader = New StreamReader(streamTransformXML(transXSLT, xal))
        Catch ex As Exception
        End Try

        strXML = reader.ReadToEnd()
        reader.Close()

        Return strXML

    End Function


    ''' <summary>
    ''' Writes the DataSet's current table structure as an XSD to the given path, and any error is
    ''' swallowed.
    ''' </summary>
    Public Sub writeSchemaFromDataSet(ByRef schemaName As String)

        Dim writer As StreamWriter = Nothing

        Try


            writer = New StreamWriter(schemaName)
            Me._xmlDataDoc.DataSet.WriteXmlSchema(writer)

        Catch ex As Exception

        Finally

            If writer IsNot Nothing Then writer.Close()

        End Try

    End Sub

#End Region

#Region " Display Schema & Dataset Functions "

    Public Sub displayTableStructure()

        For i As Integer = 0 To Me._xmlDataDoc.DataSet.Tables.Count - 1

            For j As Integer = 0 To Me._xmlDataDoc.DataSet.Tables(i).Columns.Count - 1
            Next

        Next

    End Sub

    ''' <summary>
    ''' Dir("./") starts a listing of the current directory and each Dir() call returns the next
    ''' name until "" ends the loop. Every name ending in XSD, compared case-insensitively, is
    ''' loaded into a separate instance, so "orders.xsd" produces "orders.xsd.schema.xml".
    ''' </summary>
    Public Sub writeAllSchemasToXml()

        Dim currentSchema As String
        currentSchema = Dir("./")

        While currentSchema <> ""
            If currentSchema.ToUpper().EndsWith("XSD") Then
                Dim xmlDS As XMLDataSet = New XMLDataSet()
                xmlDS._schema = currentSchema
                xmlDS.loadSchemaIntoDataSet()
                xmlDS.writeXMLdocFromTableStructure()
            End If

            currentSchema = Dir()
        End While

    End Sub

    ''' <summary>
    ''' Writes an indented XML listing of the DataSet next to the schema file, with a database root,
    ''' one table element per DataTable and, in each table, one column element with its name and its
    ''' .NET type name, such as System.Int32.
    ''' </summary>
    Public Sub writeXMLdocFromTableStructure()

        Dim writer As XmlTextWriter = New XmlTextWriter(Me._schema & ".schema.xml", Nothing)
        writer.Formatting = Formatting.Indented
        writer.Indentation = 4

        writer.WriteStartDocument()
        writer.WriteStartElement("xs", "database", "http://www/JalraRix.com/TJ-OptiFab/database")
        writer.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
        writer.WriteAttributeString("xsi", "schemaLocation", Nothing, "http://www/JalraRix.com/TJ-OptiFab/database database.xsd")

        For i As Integer = 0 To Me._xmlDataDoc.DataSet.Tables.Count - 1

            '<table>
            writer.WriteStartElement("table")

            '<name>
            writer.WriteStartElement("name")
            writer.WriteString(Me._xmlDataDoc.DataSet.Tables(i).TableName)
            '</name>
            writer.WriteEndElement()

            For j As Integer = 0 To Me._xmlDataDoc.DataSet.Tables(i).Columns.Count - 1

                '<column>
                writer.WriteStartElement("column")

                '<name>
                writer.WriteStartElement("name")
                writer.WriteString(Me._xmlDataDoc.DataSet.Tables(i).Columns(j).ColumnName.ToString)
                '</name>
                writer.WriteEndElement()

                '<dataType>
                writer.WriteStartElement("dataType")
                writer.WriteString(Me._xmlDataDoc.DataSet.Tables(i).Columns(j).DataType.ToString)
                '</dataType>
                writer.WriteEndElement()

                '</column>
                writer.WriteEndElement()
            Next

            '</table>
            writer.WriteEndElement()
        Next

        '</database>
        writer.WriteEndElement()

        writer.WriteEndDocument()

        writer.Close()


    End Sub

    Public Sub displayTables()

        For Each table As DataTable In _xmlDataDoc.DataSet.Tables

            For Each column As DataColumn In table.Columns
            Next

            For Each row As DataRow In table.Rows
                Dim member As Object
                For Each member In row.ItemArray
                Next
            Next
        Next

    End Sub

#End Region

#Region "Tree Loading Functions"

    ''' <summary>
    ''' Only tables with no parent relation start branches under the DataSet-named root; nested
    ''' tables are reached through addChildRelations, so each child row appears under its parent
    ''' row's node.
    ''' </summary>
    Public Sub loadTreeFromTables(ByRef treeView As TreeView)

        treeView.Nodes.Clear()
        treeView.Nodes.Add(New TreeNode(_xmlDataDoc.DataSet.DataSetName))

        For Each table As DataTable In _xmlDataDoc.DataSet.Tables

            If table.ParentRelations.Count = 0 Then
                createNodes(table, treeView.Nodes(0))
            End If

        Next

    End Sub

    ''' <summary>
    ''' The root is always labelled "ProjectGroup"; any error is swallowed and can leave a partly
    ''' built tree.
    ''' </summary>
    Public Sub loadTreeByWalkingXmlNodes(ByRef treeView As TreeView)

        Try
            treeView.Nodes.Clear()
            treeView.Nodes.Add(New TreeNode("ProjectGroup"))

            ' The new node is discarded at once; the variable then refers to the root just added.
            Dim rootTreeNodes As New TreeNode
            rootTreeNodes = treeView.Nodes.Item(0)

            AddNode(_xmlDataDoc.DocumentElement, rootTreeNodes)

            treeView.ExpandAll()
        Catch ex As Exception
        End Try

    End Sub

	''' <summary>
	''' Visits all the nodes in the this xmldataset.
	''' </summary> 
    Public Sub visitAllNodes()

        ' Recursion depth equals the document's element depth.
        visitANode(Me._xmlDataDoc.DocumentElement)

    End Sub

	''' <summary>
	''' Visits a particular Xml Node, and all the children nodes under the supplied one.
	''' </summary>
	''' <param name="inXmlNode">The node whose children will be visited. If there are no children, the node itself is visited.</param>
    Public Sub visitANode(ByRef inXmlNode As XmlNode)

        ' Leaf nodes end the recursion, and the traversal collects and returns nothing.
        If inXmlNode.ChildNodes.Count > 0 Then
            Dim xmlNodeList As XmlNodeList
            Dim i As Integer
            xmlNodeList = inXmlNode.ChildNodes

            For i = 0 To xmlNodeList.Count - 1
                Dim node As XmlNode
                node = inXmlNode.ChildNodes.Item(i)
                Me.visitANode(node)
            Next i
        End If
    End Sub

	''' <summary>
	''' Finds node specified by XPath expression
	''' </summary>
	''' <param name="xpath">The XPath expression</param>
	''' <returns>The XML content of the found node (type string).</returns>
	''' <remarks>This is the method to call to find a particular node in the DataSet and print out it's content XML.
	''' 
	''' <p>For example, findNode("//MarkerLine[@Idx='0']") returns:
	''' <code>
	'''  <MarkerLine Idx="0" Pof="Genset1"> 
	''' <DefectList> 
	'''     <Defect Idx="0" Pls="Plank1" Pls_idx="0" Pax="0" Pax_idx="0" /> 
	'''     <Defect Idx="1" Pls="Plank2" Pls_idx="1" Pax="0" Pax_idx="0" /> 
	'''     <Defect Idx="2" Pls="Plank3" Pls_idx="2" Pax="0" Pax_idx="2" /> 
	''' </DefectList> 
	''' </MarkerLine>
	''' </code>
	''' </p>
	''' </remarks>
    Public Function findNode(ByRef xpath As String) As String

        'xpath: "//MarkerLine[@Idx='0']"
        Try


            ' Find the first node
            Dim node As XmlNode = Me._xmlDataDoc.SelectSingleNode(xpath, Me._namespaceMgr)

            'Print out what we find
            If Not node Is Nothing Then

                ' OuterXml is the node's full markup, as in the example above; callers can tell a
                ' match from "no node found" or from exception text returned by the catch only by
                ' its content.
                Return node.OuterXml.Trim

            End If

            Return "no node found"

        Catch ex As Exception

            Return ex.ToString

        End Try

    End Function

	''' <summary>
	''' Finds all notes specified by 
	''' </summary>
	''' <param name="xpath">XPath expression</param>
	''' <returns>Array of XmlNode, the nodes Specified.</returns>
	''' <remarks>
	''' Here is what an XPath expression would look like: findAllNodes("/database/BarcodeFormat")
	''' </remarks>
    Public Function findAllNodes(ByRef xpath As String) As XmlNodeList

        'xpath: "/database/BarcodeFormat"
        Try


            ' Find all nodes
            Dim nodeList As XmlNodeList = Me._xmlDataDoc.SelectNodes(xpath, Me._namespaceMgr)
            'Returns:
            'Some matched nodes

            Return nodeList

        Catch ex As Exception

            ' A malformed expression gives Nothing, while a valid one with no matches gives an
            ' empty list.
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Walks every tree node depth-first through the private overload.
    ''' </summary>
    Public Sub displayTree(ByRef treeView As TreeView)

        For Each child As TreeNode In treeView.Nodes

            visitAllNodes(child)

        Next

    End Sub

#End Region

#Region "Private Functions"

    Private Sub visitAllNodes(ByRef treeNode As TreeNode)

        For Each child As TreeNode In treeNode.Nodes

            Me.visitAllNodes(child)

        Next

    End Sub

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' The manager is built once from the current document's NameTable and is kept even when a
    ''' later Load replaces the document.
    ''' </summary>
    Private Sub addNamespaceManager()

        Try
            If Me._namespaceMgr Is Nothing Then
                Me._namespaceMgr = New XmlNamespaceManager(Me._xmlDataDoc.NameTable)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub addNamespace(ByRef prefix As String)

        Me.prefix = prefix

        Try

            addNamespaceManager()

            If Me._xmlDataDoc.DocumentElement.NamespaceURI IsNot Nothing Then

                Me._namespaceMgr.AddNamespace(prefix, Me._xmlDataDoc.DocumentElement.NamespaceURI)

            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Each new XmlDataDocument has its own NameTable, so comparing it is how a replaced document
    ''' is detected and given a fresh navigator; otherwise the cached one is reused.
    ''' </summary>
    Private Sub createXPathNav()

        Try

            If Me._navigator Is Nothing OrElse Me._navigator.NameTable IsNot Me._xmlDataDoc.NameTable Then

                Me._navigator = Me._xmlDataDoc.CreateNavigator

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each child's tree node is added and then fetched back by the same index i, which matches
    ''' only because inTreeNode had no children before the loop. A leaf shows its trimmed OuterXml,
    ''' so a text node shows its text and an empty element shows its full tag.
    ''' </summary>
    Private Sub AddNode(ByRef inXmlNode As XmlNode, ByRef inTreeNode As TreeNode)

        If inXmlNode.ChildNodes.Count > 0 Then
            Dim xmlNodeList As XmlNodeList
            Dim i As Integer
            xmlNodeList = inXmlNode.ChildNodes
            For i = 0 To xmlNodeList.Count - 1
                Dim tNode As TreeNode
                Dim xNode As XmlNode
                xNode = inXmlNode.ChildNodes.Item(i)
                inTreeNode.Nodes.Add(New TreeNode(xNode.Name))
                tNode = inTreeNode.Nodes.Item(i)
                AddNode(xNode, tNode)
            Next i
        Else
            'Here you need to pull the data from the xmlNode based on the
            'type of node, whether attribute values are required, and so forth.
            inTreeNode.Text = inXmlNode.OuterXml.Trim
        End If
    End Sub

    ''' <summary>
    ''' Adds one node per row, labelled with the table name, holding one child per column value;
    ''' Hidden columns are skipped.
    ''' </summary>
    Private Sub createNodes(ByRef table As DataTable, ByRef root As TreeNode)

        For Each row As DataRow In table.Rows

            Dim node As TreeNode = New TreeNode(table.TableName)
            root.Nodes.Add(node)

            Dim index As Integer
            For index = 0 To row.ItemArray.Length - 1

                If row.Table.Columns.Item(index).ColumnMapping <> MappingType.Hidden Then
                    node.Nodes.Add(New TreeNode(row.Item(index).ToString))
                End If

            Next

            addChildRelations(table, row, node)
        Next

    End Sub

    ''' <summary>
    ''' Recurses through every child relation, so a chain of nested tables becomes the same chain of
    ''' tree nodes, and each child row is listed under every parent row it relates to.
    ''' </summary>
    Private Sub addChildRelations(ByRef table As DataTable, ByRef row As DataRow, ByRef node As TreeNode)

        Dim relation As DataRelation
        Dim row_rel As DataRow()

        For Each relation In table.ChildRelations
            row_rel = row.GetChildRows(relation)
            Dim rr As DataRow
            For Each rr In row_rel

                Dim child As TreeNode = New TreeNode(relation.ChildTable.TableName)
                node.Nodes.Add(child)

                Dim index As Integer
                For index = 0 To rr.ItemArray.Length - 1
                    If rr.Table.Columns.Item(index).ColumnMapping <> MappingType.Hidden Then
                        child.Nodes.Add(New TreeNode(rr.Item(index).ToString))
                    End If
                Next

                addChildRelations(relation.ChildTable, rr, child)

            Next

        Next

    End Sub

#End Region

#Region "Test Functions"

    ''' <summary>
    ''' Writes the DataSet schema to the loaded schema path with ".new.xsd" appended.
    ''' </summary>
    Public Sub test()

        displayTableStructure()
        displayTables()
        visitAllNodes()

        writeSchemaFromDataSet(Me._schema & ".new.xsd")

    End Sub

#End Region

  
    ''' <summary>
    ''' Replaced on each Load call, so earlier references to the old document no longer match this
    ''' instance.
    ''' </summary>
    Private _xmlDataDoc As XmlDataDocument

    Private _schemaIsValid As Boolean
    Private _prefix As String
    Private _schema As String
    Private _xml As String
    ''' <summary>
    ''' The caller's stream, read by loadStreamXML and validateXMLAgainstSchema, which both reset
    ''' its position.
    ''' </summary>
    Private _streamXML As MemoryStream

    Private _namespaceMgr As XmlNamespaceManager
    Private _navigator As XPathNavigator
    Private _xPathDoc As XPathDocument
    Private _nodeIterator As XPathNodeIterator

End Class
