/*
 * Turns material-list XML into one flat DataTable with one row per material-list detail entry. The
 * constructor builds an empty table with ten columns, then runs ProcessML for each material-list
 * position of an iterator. Each run reads the plan level from the header and adds one row per
 * detail node, stamping that plan level on every row. Each column gets the value of the first
 * descendant element with the same name. The filled table is walked into comma-separated text and
 * stays available through compressedDataTable.
 */
using System;
using System.Data;
using System.Xml.XPath;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    public class CompressMaterialListStrategyViaNodeIter
    {
        private DataTable _compressedDataTable;
        /// <summary>
        /// Holds the table built by the constructor. Each ProcessML call appends to it, so after
        /// several material lists it holds the rows from every one processed.
        /// </summary>
        public DataTable compressedDataTable
        {
            get { return _compressedDataTable; }
        }

        /// <summary>
        /// All the work happens here, so the table is already filled by the time the constructor
        /// returns.
        /// </summary>
        public CompressMaterialListStrategyViaNodeIter(XMLDataSet ML)
        {
            // The table must exist before the loop, because ProcessML adds rows to this field
            // rather than to a table of its own.
            _compressedDataTable = GetEmptyGridViewTable();

            XPathNodeIterator xpathIter = ML.XPathSelect("//materialList");
            // A do-while runs ProcessML once on the iterator's starting position before the first
            // MoveNext call, then once more for each successful MoveNext.
            do
            {
                ProcessML(xpathIter);
            } while (xpathIter.MoveNext());

            DisplayCompressedDataTable(_compressedDataTable);
        }

        /// <summary>
        /// Reads one material list: its header's plan level, then every detail entry beneath it,
        /// each becoming one row in the shared table.
        /// </summary>
        private void ProcessML(XPathNodeIterator nodeIter)
        {
            // Neither the header iterator nor the detail iterator is moved before use;
            // ProcessMLHeader reads from the Current of the iterator it is given.
            XPathNodeIterator mlHeaderIter = nodeIter.Current.SelectDescendants("materialListHeader", "", false);
            string planLevel = ProcessMLHeader(mlHeaderIter);

            DataTable dt = _compressedDataTable;

            XPathNodeIterator mlDetailIter = nodeIter.Current.SelectDescendants("materialListDetail", "", false);
            // Each detail node becomes exactly one row. A list with no detail entries adds no
            // rows.
            while (mlDetailIter.MoveNext())
            {
                DataRow dr = dt.NewRow();
                dt.Rows.Add(ProcessMLDetail(mlDetailIter, dr, planLevel));

            }

            // Appends to the shared table, so rows from earlier lists are kept.
            _compressedDataTable = dt;
        }

        /// <summary>
        /// Returns the text of the first planLevel element found at any depth under the given
        /// iterator's current node, or null if there is none.
        /// </summary>
        private string ProcessMLHeader(XPathNodeIterator nodeIter)
        {
            XPathNodeIterator iter2 = nodeIter.Current.SelectDescendants("planLevel", "", false);
            if (iter2.MoveNext())
            {
                return (iter2.Current.Value);
            }
            return (null);

        }

        /// <summary>
        /// Fills the row in place and returns the same row. The plan level is written first, then
        /// each named field is copied only when a matching descendant exists. Fields with no
        /// matching element keep the column's default value.
        /// </summary>
        private DataRow ProcessMLDetail(XPathNodeIterator nodeIter, DataRow dataRow, string planLevel)
        {

            dataRow["planLevel"] = planLevel;

            // For each field, only the first match is used; more plotLabel elements deeper in the
            // same detail entry are ignored.
            XPathNodeIterator iter2 = nodeIter.Current.SelectDescendants("plotLabel", "", false);
            if (iter2.MoveNext())
            {
                dataRow["plotLabel"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("productQuantity", "", false);
            if (iter2.MoveNext())
            {
                // productQuantity is an Int32 column, so the element text is converted when it is
                // stored. Text such as "12" stores 12, while text that is not a whole number makes
                // this assignment throw.
                dataRow["productQuantity"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("lengthDescription", "", false);
            if (iter2.MoveNext())
            {
                dataRow["lengthDescription"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("productDescription", "", false);
            if (iter2.MoveNext())
            {
                dataRow["productDescription"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("isCuttable", "", false);
            if (iter2.MoveNext())
            {
                dataRow["isCuttable"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("isBlocking", "", false);
            if (iter2.MoveNext())
            {
                dataRow["isBlocking"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("productID", "", false);
            if (iter2.MoveNext())
            {
                dataRow["productID"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("unitOfMeasurement", "", false);
            if (iter2.MoveNext())
            {
                dataRow["unitOfMeasurement"] = (iter2.Current.Value);
            }

            iter2 = nodeIter.Current.SelectDescendants("decimalLength", "", false);
            if (iter2.MoveNext())
            {
                dataRow["decimalLength"] = (iter2.Current.Value);
            }
            return dataRow;
        }

        /// <summary>
        /// Builds the column layout that ProcessMLDetail writes into. The column names must match
        /// the strings used there exactly, or those assignments fail.
        /// </summary>
        private DataTable GetEmptyGridViewTable()
        {


            DataTable tablemain = new DataTable("materialListDetail");
            DataColumn column;

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "planLevel";
            column.AutoIncrement = false;
            column.Caption = "Plan Level";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "plotLabel";
            column.AutoIncrement = false;
            column.Caption = "Plot Label";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            // This is the only column that is not a string. It is also the only one that can
            // reject a value.
            column.DataType = System.Type.GetType("System.Int32");
            column.ColumnName = "productQuantity";
            column.AutoIncrement = false;
            column.Caption = "Quantity";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "lengthDescription";
            column.AutoIncrement = false;
            column.Caption = "Length";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "productDescription";
            column.AutoIncrement = false;
            column.Caption = "Product";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "isCuttable";
            column.AutoIncrement = false;
            column.Caption = "Is Cuttable";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "isBlocking";
            column.AutoIncrement = false;
            column.Caption = "Is Blocking";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "productID";
            column.AutoIncrement = false;
            column.Caption = "Product ID";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "unitOfMeasurement";
            column.AutoIncrement = false;
            column.Caption = "UOM";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            // lengthDescription and decimalLength both have the caption "Length", so the two
            // columns can be told apart by ColumnName only.
            column = new DataColumn();
            column.DataType = System.Type.GetType("System.String");
            column.ColumnName = "decimalLength";
            column.AutoIncrement = false;
            column.Caption = "Length";
            column.ReadOnly = false;
            column.Unique = false;
            tablemain.Columns.Add(column);

            return tablemain;

        }

        /// <summary>
        /// Builds one line of text per row from the given table. Each cell is added in column order
        /// and followed by a comma, so a row with ten columns has ten trailing commas before the
        /// line break.
        /// </summary>
        private void DisplayCompressedDataTable(DataTable dt)
        {
            string row = null;
            foreach (DataRow dr in dt.Rows)
            {
                foreach (DataColumn dc in dt.Columns)
                {
                    // Convert.ToString turns a DBNull cell into an empty string, so a missing
                    // field still takes up its comma-separated position.
                    row = row + Convert.ToString(dr[dc]) + ",";

                }
                row = row + Environment.NewLine;
            }

        }

    }
}
