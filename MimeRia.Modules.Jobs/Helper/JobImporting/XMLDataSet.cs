/*
 * Wraps an XmlDataDocument, which keeps an XML DOM and its DataSet in step. It loads XML from a
 * file name or a MemoryStream, and can first load an XSD into the DataSet so that tables and
 * namespaces exist before the data arrives. It then validates the input against that schema,
 * evaluates XPath, and runs XSLT transforms into a file, a stream or a string. Most methods catch
 * every exception and return null, false or nothing, so callers see failures only through those
 * results. Other helpers describe the DataSet's tables as XML or TreeNode hierarchies.
 */
using System;
using System.Data;
using System.IO;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.XPath;
using System.Xml.Xsl;
using System.Text;
using System.Windows.Forms;


namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    public class XMLDataSet
    {
        /// <summary>
        /// Replaced by each Load method, so anything loaded earlier, including a schema, is
        /// dropped.
        /// </summary>
        private XmlDataDocument _xmlDataDoc;
        /// <summary>
        /// Written only by validateXMLAgainstSchema.
        /// </summary>
        private bool _schemaIsValid;
        private string _prefix;

        private string _schema; // filename for schema
        /// <summary>
        /// Kept across loads: a later stream load does not clear it, and validation checks it
        /// before the stream.
        /// </summary>
        private string _xml; // filename for xml
        /// <summary>
        /// Owned by the caller; loading and validation move its Position.
        /// </summary>
        private MemoryStream _streamXML; // stream for xml

        private XmlNamespaceManager _namespaceMgr;

        /// <summary>
        /// Created on the first XPath call and kept afterwards, even after a later load replaces
        /// XmlDataDoc.
        /// </summary>
        private XPathNavigator _navigator;
        private XPathNodeIterator _nodeIterator;

        public XMLDataSet()
        {
            XmlDataDoc = new XmlDataDocument();
        }



        /// <summary>
        /// Each loading constructor lets exceptions from XML parsing escape, so a bad source fails
        /// construction.
        /// </summary>
        public XMLDataSet(string xml)
        {
            LoadFilename(xml);
        }

        public XMLDataSet(MemoryStream xmlStream)
        {
            LoadMemoryStream(xmlStream);
        }
        public XMLDataSet(string schema, string xml)
        {
            LoadSchemaAndFilename(schema, xml);
        }

        public XMLDataSet(string schema, MemoryStream xmlStream)
        {
            LoadSchemaAndMemoryStream(schema, xmlStream);
        }

        public static XMLDataSet GetInstance()
        {
            return new XMLDataSet();
        }

        public XmlDataDocument XmlDataDoc
        {
            get { return _xmlDataDoc; }
            set { _xmlDataDoc = value; }
        }

        public bool schemaIsValid
        {
            get
            {
                return _schemaIsValid;
            }
            set
            {
                _schemaIsValid = value;
            }
        }

        public string Prefix
        {
            get
            {
                return _prefix;
            }
            set
            {
                _prefix = value;
            }
        }

        public bool LoadFilename(string filename)
        {
            _xml = filename;
            // A fresh document also gives a fresh empty DataSet, because this path loads no
            // schema.
            XmlDataDoc = new XmlDataDocument();
            loadStrXML();
            // The result is always true. Malformed XML throws instead of returning.
            return true;
        }

        public bool LoadMemoryStream(MemoryStream memStream)
        {
            _streamXML = memStream;
            XmlDataDoc = new XmlDataDocument();
            // loadStreamXML rewinds the stream itself, so a stream the caller has just written can
            // be passed without resetting it.
            loadStreamXML();
            return true;
        }

        public bool LoadSchemaAndFilename(string schema, string filename)
        {
            _schema = schema;

            _xml = filename;

            XmlDataDoc = new XmlDataDocument();

            loadSchemaIntoDataSet();

            loadStrXML(); // loading strXML after load Schema - else namespaces at root get lost!
            // The validation result is kept only in schemaIsValid; this method returns true either
            // way.
            validateXMLAgainstSchema();
            return true;
        }


        public bool LoadSchemaAndMemoryStream(string schema, MemoryStream memStream)
        {
            _schema = schema;

            _streamXML = memStream;

            XmlDataDoc = new XmlDataDocument();

            // Same order as the file variant: the schema shapes the DataSet before the XML is
            // loaded.
            loadSchemaIntoDataSet();

            loadStreamXML(); // loading streamXML after load Schema - else namespaces at root get lost!
            validateXMLAgainstSchema();
            return true;
        }


        /// <summary>
        /// Reads the XSD named by _schema into the DataSet so that its tables and relations exist.
        /// A missing or invalid file is ignored and leaves the DataSet without tables, and the
        /// reader is closed either way.
        /// </summary>
        public void loadSchemaIntoDataSet()
        {
            StreamReader sr = null;
            try
            {
                sr = new StreamReader(_schema);
                XmlDataDoc.DataSet.ReadXmlSchema(sr);
            }
            catch (Exception)
            {
            }
            finally
            {
                if (sr != null)
                {
                    sr.Close();
                }
            }

        }

        public void loadStrXML()
        {
            // With no resolver, the load does not fetch external resources such as a DTD named in
            // the document.
            XmlDataDoc.XmlResolver = null;
            XmlDataDoc.Load(_xml);
        }
        public void loadStreamXML()
        {
            try
            {
                // Rewinds to the start because the caller has usually just written the stream and
                // left it at the end.
                _streamXML.Flush();
                _streamXML.Position = 0;
                XmlDataDoc.XmlResolver = null;
                XmlDataDoc.Load(_streamXML);
            }
            catch (XmlException)
            {
                string filename;
                filename = "BADloadStreamXML.txt";
                // On malformed XML, writes the whole stream buffer, whatever its position, to
                // BADloadStreamXML.txt in the current working directory, overwriting any earlier
                // copy, and then rethrows.
                using (var writer = new StreamWriter(filename))
                {
                    _streamXML.WriteTo(writer.BaseStream);
                }
                throw;
            }

        }

        /// <summary>
        /// Runs the whole input through a validating XmlReader. With no validation handler
        /// attached, the first schema error throws, and any exception gives false. An empty stream,
        /// or neither a file name nor a stream being set, also gives false.
        /// </summary>
        public bool validateXMLAgainstSchema()
        {
            bool tf;
            XmlReaderSettings settings = new XmlReaderSettings();

            XmlReader nav;
            MemoryStream mStream = null;
            try
            {
                if (_schema != null)
                {
                    settings.Schemas.Add(null, _schema);
                }
                if (_xml != null)
                {
                    // Reads the file as text and re-encodes it as UTF-8 bytes in memory, so the
                    // file itself is not held open while it is validated.
                    var fileBytes = Encoding.UTF8.GetBytes(File.ReadAllText(_xml));
                    mStream = new MemoryStream(fileBytes);
                    settings.ValidationType = ValidationType.Schema;
                    nav = XmlReader.Create(mStream, settings);
                    while (nav.Read());
                    nav.Close();
                }
                else
                {
                    if (_streamXML.Length > 0)
                    {
                        // Rewinds because the earlier load left the stream at its end; afterwards
                        // the stream stays at wherever reading stopped.
                        _streamXML.Position = 0;

                        settings.ValidationType = ValidationType.Schema;
                        nav = XmlReader.Create(_streamXML, settings);
                        while (nav.Read());
                        nav.Close();
                    }
                    else
                    {
                        schemaIsValid = false;
                        return false;
                    }
                }
                tf = true;
            }
            catch (Exception)
            {
                tf = false;
            }

            schemaIsValid = tf;
            return tf;

        }

        /// <summary>
        /// Returns whatever XPath yields: a double for count(//row), a string, a bool, or a node
        /// iterator. An optional sort expression orders node results ascending as text. Any compile
        /// or evaluation error returns null.
        /// </summary>
        public Object XPathEvaluate(string expression, [Optional] string sortExpression)
        {
            try
            {
                createXPathNav();

                XPathExpression expr = _navigator.Compile(expression);
                if (!string.IsNullOrEmpty(sortExpression))
                {
                    expr.AddSort(sortExpression, XmlSortOrder.Ascending, XmlCaseOrder.None, "", XmlDataType.Text);
                }
                return _navigator.Evaluate(expr);
            }
            catch (Exception)
            {
            }

            return null;
        }

        /// <summary>
        /// The iterator returned has already moved to its first match, so callers read Current
        /// before calling MoveNext. Null means no match or an error.
        /// </summary>
        public XPathNodeIterator XPathSelect(string expression)
        {
            try
            {
                createXPathNav();
                XPathExpression expr = _navigator.Compile(expression);
                _nodeIterator = _navigator.Select(expr);
                if (_nodeIterator.MoveNext())
                {
                    return _nodeIterator; // returns XPathNodeIterator
                }
            }
            catch (Exception)
            {
            }

            return null;
        }

        public void saveXML(string outputFile)
        {
            XmlDataDoc.Save(outputFile);
        }

        /// <summary>
        /// Save failures are ignored, and the stream is left positioned after the written XML.
        /// </summary>
        public void saveXMLtoStream(MemoryStream xmlStream)
        {
            try
            {
                XmlDataDoc.Save(xmlStream);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Returns the DataSet tied to the document, so changes to its rows show up in the XML and
        /// the other way round.
        /// </summary>
        public DataSet dataSet()
        {
            return XmlDataDoc.DataSet;
        }

        public void transformXML(string transXSLT, string outputFile, [Optional] XsltArgumentList xal)
        {
            XslCompiledTransform xslt = new XslCompiledTransform();
            XmlTextWriter xtw = null;
            try
            {
                // If loading the stylesheet or running the transform fails, the exception is passed
                // on to the caller; a failed transform may leave the output file partly written.
                xslt.Load(transXSLT);
                // XmlTextWriter creates or overwrites outputFile; it is closed in the finally
                // block even when the transform throws.
                xtw = new XmlTextWriter(outputFile, Encoding.UTF8);
                xslt.Transform(XmlDataDoc, xal, xtw);
            }
            catch (Exception)
            {
                throw;
            }
            finally
            {
                if (xtw != null)
                {
                    xtw.Close();
                }
            }
        }

        /// <summary>
        /// Errors are ignored. On failure the caller gets an empty or partly written stream,
        /// rewound to position 0 like a successful result.
        /// </summary>
        public MemoryStream streamTransformXML(string transXSLT, XsltArgumentList xal)
        {
            XslCompiledTransform xslt = new XslCompiledTransform();
            XmlTextReader xtr = null;
            MemoryStream xmlStream = new MemoryStream();

            try
            {
                xtr = new XmlTextReader(transXSLT);
                xslt.Load(xtr);
                xslt.Transform(XmlDataDoc, xal, xmlStream);
            }
            catch (Exception)
            {
            }
            finally
            {
                if (xtr != null)
                {
                    xtr.Close();
                }
            }
            xmlStream.Flush();
            xmlStream.Position = 0;
            return xmlStream;
        }

        public string stringTransformXML(string transXSLT, [Optional] XsltArgumentList xal)
        {
            StreamReader xsltFile = null;
            // Returns an empty string when the transform fails, because streamTransformXML never
            // throws for that.
            xsltFile = new StreamReader(streamTransformXML(transXSLT, xal));
            string txtFile = xsltFile.ReadToEnd();
            xsltFile.Close();
            return txtFile;
        }


        /// <summary>
        /// Errors are ignored, so a failed write can leave an empty or partial file with no signal
        /// to the caller.
        /// </summary>
        public void writeSchemaFromDataSet(string schemaName)
        {
            StreamWriter sw = null;
            try
            {
                sw = new StreamWriter(schemaName);
                XmlDataDoc.DataSet.WriteXmlSchema(sw);
            }
            catch (Exception)
            {
            }
            finally
            {
                if (sw != null)
                {
                    sw.Close();
                }
            }
        }

        public void displayTableStructure()
        {
            for (var intTablesIndex = 0; intTablesIndex <= (XmlDataDoc.DataSet.Tables.Count - 1); intTablesIndex++)
            {
                for (var intColumnsIndex = 0; intColumnsIndex <= (XmlDataDoc.DataSet.Tables[intTablesIndex].Columns.Count - 1); intColumnsIndex++)
                {
                }
            }
        }

        public void writeAllSchemasToXml()
        {
            string currentFile;
            // Scans the current working directory. The check is case-insensitive and matches any
            // name ending in xsd, with or without a dot.
            DirectoryInfo dir = new DirectoryInfo("./");
            foreach (FileInfo file in dir.GetFiles())
            {
                currentFile = file.Name;
                if (currentFile.ToUpper().EndsWith("XSD"))
                {
                    // Each schema gets its own instance, so this object's loaded document is left
                    // alone; for example, orders.xsd produces orders.xsd.schema.xml.
                    XMLDataSet xds = new XMLDataSet();
                    xds._schema = currentFile;
                    xds.loadSchemaIntoDataSet();
                    xds.writeXMLdocFromTableStructure();
                }
            }
        }

        public void writeXMLdocFromTableStructure()
        {
            // Writes an indented summary: one table element per DataTable with its name, and one
            // column element per column with its name and .NET type, such as System.String.
            XmlTextWriter xmlWrtr = new XmlTextWriter(_schema + ".schema.xml", null);
            xmlWrtr.Formatting = Formatting.Indented;
            xmlWrtr.Indentation = 4;
            xmlWrtr.WriteStartDocument();
            xmlWrtr.WriteStartElement("xs", "database", "http://schemas.example/fabrication/database");
            xmlWrtr.WriteAttributeString("xmlns", "xsi", null, "http://www.w3.org/2001/XMLSchema-instance");
            xmlWrtr.WriteAttributeString("xsi", "schemaLocation", null, "http://schemas.example/fabrication/database database.xsd");
            for (var intTablesIndex = 0; intTablesIndex <= (XmlDataDoc.DataSet.Tables.Count - 1); intTablesIndex++)
            {
                xmlWrtr.WriteStartElement("table");
                xmlWrtr.WriteStartElement("name");
                xmlWrtr.WriteString(XmlDataDoc.DataSet.Tables[intTablesIndex].TableName);
                xmlWrtr.WriteEndElement();
                for (var intColumnsIndex = 0; intColumnsIndex <= (XmlDataDoc.DataSet.Tables[intTablesIndex].Columns.Count - 1); intColumnsIndex++)
                {
                    xmlWrtr.WriteStartElement("column");
                    xmlWrtr.WriteStartElement("name");
                    xmlWrtr.WriteString(XmlDataDoc.DataSet.Tables[intTablesIndex].Columns[intColumnsIndex].ColumnName.ToString());
                    xmlWrtr.WriteEndElement();
                    xmlWrtr.WriteStartElement("dataType");
                    xmlWrtr.WriteString((XmlDataDoc.DataSet.Tables[intTablesIndex].Columns[intColumnsIndex].DataType).ToString());
                    xmlWrtr.WriteEndElement();
                    xmlWrtr.WriteEndElement();
                }
                xmlWrtr.WriteEndElement();
            }
            xmlWrtr.WriteEndElement();
            xmlWrtr.WriteEndDocument();
            xmlWrtr.Close();
        }

        private void addNamespaceManager()
        {
            try
            {
                if (_namespaceMgr == null)
                {

                    // Built on the document's name table, so it must be created after the XML is
                    // loaded.
                    _namespaceMgr = new XmlNamespaceManager(XmlDataDoc.NameTable);
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Binds the given prefix to the root element's namespace. With no document loaded,
        /// DocumentElement is null, and the exception is ignored.
        /// </summary>
        private void addNamespace(string prefix)
        {
            _prefix = prefix;
            try
            {
                addNamespaceManager();
                if (XmlDataDoc.DocumentElement.NamespaceURI != null)
                {
                    _namespaceMgr.AddNamespace(_prefix, XmlDataDoc.DocumentElement.NamespaceURI);
                }
            }
            catch (Exception)
            {
            }
        }

        private void createXPathNav()
        {
            try
            {
                if (_navigator == null)
                {
                    _navigator = XmlDataDoc.CreateNavigator();
                }
            }
            catch (Exception)
            {
            }
        }


        /// <summary>
        /// Mirrors the XML tree into TreeNodes by recursion. An element gets one child node per XML
        /// child, labelled with its name, such as #text for text. A node with no children has its
        /// label replaced by its trimmed OuterXml, so &lt;b&gt;1&lt;/b&gt; becomes b and then a
        /// child labelled 1.
        /// </summary>
        private void AddNode(XmlNode inXmlNode, TreeNode inTreeNode)
        {
            if (inXmlNode.ChildNodes.Count > 0)
            {
                XmlNode xNode;

                TreeNode tNode;

                // Create a XmlNodeList object to putthe nodes
                XmlNodeList nodeList = inXmlNode.ChildNodes;
                for (var i = 0; i <= (nodeList.Count - 1); i++)
                {
                    xNode = inXmlNode.ChildNodes[i];
                    inTreeNode.Nodes.Add(new TreeNode(xNode.Name));
                    // Index i finds the node just added only if inTreeNode had no children
                    // beforehand.
                    tNode = inTreeNode.Nodes[i];
                    AddNode(xNode, tNode);
                }
                return;
            }
            inTreeNode.Text = inXmlNode.OuterXml.Trim();
        }

        /// <summary>
        /// Adds one node per row, labelled with the table name, and under it one node per column
        /// value; columns mapped as Hidden are left out. Child rows from the table's relations then
        /// follow.
        /// </summary>
        private void createNodes(DataTable table, TreeNode root)
        {

            TreeNode node;
            foreach (DataRow row in table.Rows)
            {
                node = new TreeNode(table.TableName);
                root.Nodes.Add(node);
                for (var inti = 0; inti <= (row.ItemArray.Length - 1); inti++)
                {
                    if (row.Table.Columns[inti].ColumnMapping != MappingType.Hidden)
                    {
                        node.Nodes.Add(new TreeNode(row[inti].ToString()));
                    }
                }
                addChildRelations(table, row, node);
            }
        }

        private void addChildRelations(DataTable table, DataRow row, TreeNode node)
        {
            DataRow[] childRows;
            TreeNode cnode;
            foreach (DataRelation drel in table.ChildRelations)
            {
                childRows = row.GetChildRows(drel);
                foreach (DataRow row2 in childRows)
                {
                    cnode = new TreeNode(drel.ChildTable.TableName);
                    node.Nodes.Add(cnode);
                    for (var inti = 0; inti <= (row2.ItemArray.Length - 1); inti++)
                    {
                        if (row2.Table.Columns[inti].ColumnMapping != MappingType.Hidden)
                        {
                            cnode.Nodes.Add(new TreeNode(row2[inti].ToString()));
                        }
                    }
                    // Recurses through the child table's own relations, so nested relations
                    // produce nested nodes to any depth.
                    addChildRelations(drel.ChildTable, row2, cnode);
                }
            }
        }

        public void test()
        {
        }
    }
}
