// Typed DataSet tables of MaterialListImport, in the form the DataSet designer writes them.
#pragma warning disable 1591
using System;
using System.Data;

public partial class MaterialListImport : DataSet {
    /// <summary>
    /// Builds the DataSet's whole schema in memory. It creates each of the nineteen typed tables
    /// and adds it to Tables, then links them with eighteen parent-child relations, and calls
    /// InitVars last. Every table must already be in Tables when the relation block runs, because
    /// each relation is built from columns looked up by name on those table fields and is then
    /// added to this DataSet's Relations.
    /// </summary>
    private void InitClass() {
        // DataSetName is the name WriteXml uses for the outer document element, so changing it
        // changes the shape of any document written from this DataSet.
        this.DataSetName = "MaterialListImport";
        // The root table comes first. Its MaterialListImport_Id column is the key that both
        // materialList and panelDefinition point at through their own hidden column of the same
        // name.
        this.tablematerialListImport = new materialListImportDataTable();
        this.Tables.Add(this.tablematerialListImport);
        // materialList is added second, so it is in place for the relation from the root and for
        // the relations down to the header and detail tables.
        this.tablematerialList = new materialListDataTable();
        this.Tables.Add(this.tablematerialList);
        this.tablematerialListHeader = new materialListHeaderDataTable();
        this.Tables.Add(this.tablematerialListHeader);
        // The detail table is the hub of the tree: productDetail, lengthDetail, cuttingOperations
        // and markingOperations all hang from its materialListDetail_Id key.
        this.tablematerialListDetail = new materialListDetailDataTable();
        this.Tables.Add(this.tablematerialListDetail);
        this.tableproductDetail = new productDetailDataTable();
        this.Tables.Add(this.tableproductDetail);
        this.tablelengthDetail = new lengthDetailDataTable();
        this.Tables.Add(this.tablelengthDetail);
        // cuttingOperations and markingOperations are grouping tables. Each owns an auto-increment
        // key and a link to a detail row, and the five cut tables or the five mark tables below
        // them attach to that key.
        this.tablecuttingOperations = new cuttingOperationsDataTable();
        this.Tables.Add(this.tablecuttingOperations);
        this.tableleftEndCut = new leftEndCutDataTable();
        this.Tables.Add(this.tableleftEndCut);
        this.tablerightEndCut = new rightEndCutDataTable();
        this.Tables.Add(this.tablerightEndCut);
        this.tablerectangularCut = new rectangularCutDataTable();
        this.Tables.Add(this.tablerectangularCut);
        this.tableroundCut = new roundCutDataTable();
        this.Tables.Add(this.tableroundCut);
        this.tableovalCut = new ovalCutDataTable();
        this.Tables.Add(this.tableovalCut);
        this.tablemarkingOperations = new markingOperationsDataTable();
        this.Tables.Add(this.tablemarkingOperations);
        this.tableaccessoryLabel = new accessoryLabelDataTable();
        this.Tables.Add(this.tableaccessoryLabel);
        this.tabledoubleMark = new doubleMarkDataTable();
        this.Tables.Add(this.tabledoubleMark);
        this.tableholeLabel = new holeLabelDataTable();
        this.Tables.Add(this.tableholeLabel);
        this.tableintersectLabel = new intersectLabelDataTable();
        this.Tables.Add(this.tableintersectLabel);
        this.tablesingleMark = new singleMarkDataTable();
        this.Tables.Add(this.tablesingleMark);
        // panelDefinition is the last table added. It has no columns of its own beyond the link
        // back to the root row.
        this.tablepanelDefinition = new panelDefinitionDataTable();
        this.Tables.Add(this.tablepanelDefinition);
        // Every relation passes false for createConstraints, so no ForeignKeyConstraint is made. A
        // child may hold a parent id with no matching row, GetParentRow then returns null, and
        // deleting a parent row leaves its children in place. Nested = true lets WriteXml write
        // child rows inside their parent's element, which keeps the hierarchy in XML while the key
        // columns stay Hidden.
        this.Relations.Add(new DataRelation("MaterialListImport_materialList", this.tablematerialListImport.Columns["MaterialListImport_Id"], this.tablematerialList.Columns["MaterialListImport_Id"], false) { Nested = true });
        // materialList has two child tables, the header and the detail rows, both keyed on
        // materialList_Id. For example, a list row with id 3 owns every header and detail row
        // whose hidden materialList_Id is 3.
        this.Relations.Add(new DataRelation("materialList_materialListHeader", this.tablematerialList.Columns["materialList_Id"], this.tablematerialListHeader.Columns["materialList_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("materialList_materialListDetail", this.tablematerialList.Columns["materialList_Id"], this.tablematerialListDetail.Columns["materialList_Id"], false) { Nested = true });
        // The relation names written here are the same strings the typed row accessors pass to
        // ParentRelations. Renaming a relation therefore needs the same change in the matching row
        // property.
        this.Relations.Add(new DataRelation("materialListDetail_productDetail", this.tablematerialListDetail.Columns["materialListDetail_Id"], this.tableproductDetail.Columns["materialListDetail_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("materialListDetail_lengthDetail", this.tablematerialListDetail.Columns["materialListDetail_Id"], this.tablelengthDetail.Columns["materialListDetail_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("materialListDetail_cuttingOperations", this.tablematerialListDetail.Columns["materialListDetail_Id"], this.tablecuttingOperations.Columns["materialListDetail_Id"], false) { Nested = true });
        // This relation and the four after it share cuttingOperations_Id as parent key, so one
        // cuttingOperations row can group any mix of left, right, rectangular, round and oval
        // cuts.
        this.Relations.Add(new DataRelation("cuttingOperations_leftEndCut", this.tablecuttingOperations.Columns["cuttingOperations_Id"], this.tableleftEndCut.Columns["cuttingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("cuttingOperations_rightEndCut", this.tablecuttingOperations.Columns["cuttingOperations_Id"], this.tablerightEndCut.Columns["cuttingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("cuttingOperations_rectangularCut", this.tablecuttingOperations.Columns["cuttingOperations_Id"], this.tablerectangularCut.Columns["cuttingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("cuttingOperations_roundCut", this.tablecuttingOperations.Columns["cuttingOperations_Id"], this.tableroundCut.Columns["cuttingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("cuttingOperations_ovalCut", this.tablecuttingOperations.Columns["cuttingOperations_Id"], this.tableovalCut.Columns["cuttingOperations_Id"], false) { Nested = true });
        // markingOperations sits under the detail row the same way cuttingOperations does. The
        // five relations after it hang the label and mark tables from its markingOperations_Id
        // key.
        this.Relations.Add(new DataRelation("materialListDetail_markingOperations", this.tablematerialListDetail.Columns["materialListDetail_Id"], this.tablemarkingOperations.Columns["materialListDetail_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("markingOperations_accessoryLabel", this.tablemarkingOperations.Columns["markingOperations_Id"], this.tableaccessoryLabel.Columns["markingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("markingOperations_doubleMark", this.tablemarkingOperations.Columns["markingOperations_Id"], this.tabledoubleMark.Columns["markingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("markingOperations_holeLabel", this.tablemarkingOperations.Columns["markingOperations_Id"], this.tableholeLabel.Columns["markingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("markingOperations_intersectLabel", this.tablemarkingOperations.Columns["markingOperations_Id"], this.tableintersectLabel.Columns["markingOperations_Id"], false) { Nested = true });
        this.Relations.Add(new DataRelation("markingOperations_singleMark", this.tablemarkingOperations.Columns["markingOperations_Id"], this.tablesingleMark.Columns["markingOperations_Id"], false) { Nested = true });
        // The root table has a second nested child besides materialList, so one import row can
        // hold both its lists and its panel definitions.
        this.Relations.Add(new DataRelation("MaterialListImport_panelDefinition", this.tablematerialListImport.Columns["MaterialListImport_Id"], this.tablepanelDefinition.Columns["MaterialListImport_Id"], false) { Nested = true });
        // InitVars runs after every table and relation exists, so it sees the complete schema.
        this.InitVars();
    }
    /// <summary>
    /// Has the signature of a CollectionChangeEventHandler. It calls InitVars again when the
    /// reported change is a removal.
    /// </summary>
    private void SchemaChanged(object sender, global::System.ComponentModel.CollectionChangeEventArgs e) {
        // Add and Refresh actions fall through this test and change nothing.
        if ((e.Action == global::System.ComponentModel.CollectionChangeAction.Remove)) {
            this.InitVars();
        }
    }
    public partial class materialListImportDataTable : DataTable {
        /// <summary>
        /// Root table of the import tree. It holds nothing but an auto-increment key that the
        /// materialList and panelDefinition rows refer to.
        /// </summary>
        public materialListImportDataTable() {
            // TableName is the element name WriteXml uses for this table's rows and the name a
            // Tables lookup must use. It matches the DataSetName set in InitClass.
            this.TableName = "MaterialListImport";
            // The auto-increment key starts at the default seed 0 with step 1, so the first three
            // rows added get ids 0, 1 and 2.
            DataColumn id = this.Columns.Add("MaterialListImport_Id", typeof(int));
            // ColumnMapping Hidden keeps the key out of WriteXml output; the nested relations
            // carry the link instead.
            id.AutoIncrement = true; id.ColumnMapping = MappingType.Hidden;
            // Passing true makes this constraint the table's primary key. The column then rejects
            // DBNull and duplicates, and Rows.Find(id) can look up a row by its key.
            this.Constraints.Add(new UniqueConstraint(id, true));
        }
        /// <summary>
        /// Chains to the parameterless constructor, so the new table has the same columns and
        /// constraint as one built with new.
        /// </summary>
        internal materialListImportDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        /// <summary>
        /// NewRow returns a detached row built by NewRowFromBuilder below, which is why the cast to
        /// the typed row holds. The row belongs to no collection until it is passed to the Add
        /// method.
        /// </summary>
        public materialListImportRow NewmaterialListImportRow() { return ((materialListImportRow)(this.NewRow())); }
        /// <summary>
        /// Adding the row makes it visible to Rows, Find and the relations. A detached row is not
        /// returned by GetChildRows on its parent.
        /// </summary>
        public void AddmaterialListImportRow(materialListImportRow row) { this.Rows.Add(row); }
        /// <summary>
        /// DataTable calls this for each row it creates, including rows from NewRow, ReadXml and
        /// merges, so every row in this table is a materialListImportRow.
        /// </summary>
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new materialListImportRow(builder); }
        /// <summary>
        /// Reports the typed row class to DataTable, which uses it when it builds arrays of rows.
        /// </summary>
        protected override Type GetRowType() { return typeof(materialListImportRow); }
    }
    public partial class materialListImportRow : DataRow {
        /// <summary>
        /// The root row exposes no columns of its own. Its lists and panel definitions are reached
        /// through GetChildRows with the names of the nested relations.
        /// </summary>
        internal materialListImportRow(DataRowBuilder rb) : base(rb) { }
    }
    public partial class materialListDataTable : DataTable {
        /// <summary>
        /// One row per material list in the import. Each row is linked to a root row and is itself
        /// the parent of header and detail rows.
        /// </summary>
        public materialListDataTable() {
            this.TableName = "materialList";
            // Same key pattern as the root table: auto-increment from 0, hidden from XML, and
            // primary key.
            DataColumn id = this.Columns.Add("materialList_Id", typeof(int));
            id.AutoIncrement = true; id.ColumnMapping = MappingType.Hidden;
            this.Constraints.Add(new UniqueConstraint(id, true));
            // Link column to the root table. No constraint checks it, so it may stay DBNull or
            // name an id that no root row has.
            this.Columns.Add("MaterialListImport_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal materialListDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public materialListRow NewmaterialListRow() { return ((materialListRow)(this.NewRow())); }
        public void AddmaterialListRow(materialListRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new materialListRow(builder); }
        protected override Type GetRowType() { return typeof(materialListRow); }
    }
    public partial class materialListRow : DataRow {
        internal materialListRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Looks up the relation by the name given in InitClass and returns the parent root row. It
        /// returns null when the link column is DBNull or matches no root row. The setter copies
        /// the parent's key into the hidden MaterialListImport_Id column, and setting null clears
        /// that column to DBNull.
        /// </summary>
        public materialListImportRow materialListImportRow { get { return ((materialListImportRow)(this.GetParentRow(this.Table.ParentRelations["MaterialListImport_materialList"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["MaterialListImport_materialList"]); } }
    }
    public partial class materialListHeaderDataTable : DataTable {
        /// <summary>
        /// The header table has no key of its own. It cannot be a parent, and any number of header
        /// rows may point at the same list.
        /// </summary>
        public materialListHeaderDataTable() {
            this.TableName = "materialListHeader";
            this.Columns.Add("projectInformation", typeof(string));
            this.Columns.Add("planLevel", typeof(string));
            // The column type is DateTime, so the typed getter unboxes a DateTime. It throws
            // InvalidCastException while the cell is still DBNull.
            this.Columns.Add("planCreationDateTime", typeof(DateTime));
            this.Columns.Add("materialList_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal materialListHeaderDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public materialListHeaderRow NewmaterialListHeaderRow() { return ((materialListHeaderRow)(this.NewRow())); }
        public void AddmaterialListHeaderRow(materialListHeaderRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new materialListHeaderRow(builder); }
        protected override Type GetRowType() { return typeof(materialListHeaderRow); }
    }
    public partial class materialListHeaderRow : DataRow {
        internal materialListHeaderRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Every typed getter here casts the cell directly. A new row from NewRow holds DBNull in
        /// each of these columns, so reading a property before assigning it throws
        /// InvalidCastException instead of returning null.
        /// </summary>
        public string projectInformation { get { return ((string)(this["projectInformation"])); } set { this["projectInformation"] = value; } }
        public string planLevel { get { return ((string)(this["planLevel"])); } set { this["planLevel"] = value; } }
        /// <summary>
        /// A value-type property cannot report a missing date. Callers must test
        /// IsNull("planCreationDateTime") first to avoid the exception.
        /// </summary>
        public DateTime planCreationDateTime { get { return ((DateTime)(this["planCreationDateTime"])); } set { this["planCreationDateTime"] = value; } }
        /// <summary>
        /// Parent accessor over materialList_materialListHeader. It returns null for a header row
        /// whose materialList_Id is DBNull or points at no list.
        /// </summary>
        public materialListRow materialListRow { get { return ((materialListRow)(this.GetParentRow(this.Table.ParentRelations["materialList_materialListHeader"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["materialList_materialListHeader"]); } }
    }
    public partial class materialListDetailDataTable : DataTable {
        /// <summary>
        /// Detail rows carry the per-item data and are the parent of the product, length, cutting
        /// and marking tables.
        /// </summary>
        public materialListDetailDataTable() {
            this.TableName = "materialListDetail";
            this.Columns.Add("designPath", typeof(string));
            this.Columns.Add("archicadID", typeof(string));
            this.Columns.Add("plotLabel", typeof(string));
            this.Columns.Add("panelID", typeof(string));
            this.Columns.Add("bundleID", typeof(string));
            // productQuantity is an unsigned 64-bit column, so it cannot hold a negative quantity,
            // and the getter unboxes a ulong.
            this.Columns.Add("productQuantity", typeof(ulong));
            this.Columns.Add("sortOrder", typeof(string));
            this.Columns.Add("comment", typeof(string));
            // JobID is a plain int column with no constraint or relation tied to it here.
            this.Columns.Add("JobID", typeof(int));
            // materialListDetailID is a string data column. It is separate from the hidden int key
            // materialListDetail_Id below, which is the column the child tables link to.
            this.Columns.Add("materialListDetailID", typeof(string));
            // The auto-increment key is added after the ten data columns, so its ordinal is 10 and
            // the link column to materialList is 11. Code that reads ItemArray by position depends
            // on this order.
            DataColumn id = this.Columns.Add("materialListDetail_Id", typeof(int));
            id.AutoIncrement = true; id.ColumnMapping = MappingType.Hidden;
            this.Constraints.Add(new UniqueConstraint(id, true));
            // Link to the owning list. A detail row not linked this way has no list, and its
            // materialListRow property reads null.
            this.Columns.Add("materialList_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal materialListDetailDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public materialListDetailRow NewmaterialListDetailRow() { return ((materialListDetailRow)(this.NewRow())); }
        public void AddmaterialListDetailRow(materialListDetailRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new materialListDetailRow(builder); }
        protected override Type GetRowType() { return typeof(materialListDetailRow); }
    }
    public partial class materialListDetailRow : DataRow {
        internal materialListDetailRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Strings come back exactly as stored. DBNull is not turned into null or an empty string;
        /// it throws on the cast.
        /// </summary>
        public string designPath { get { return ((string)(this["designPath"])); } set { this["designPath"] = value; } }
        public string archicadID { get { return ((string)(this["archicadID"])); } set { this["archicadID"] = value; } }
        public string plotLabel { get { return ((string)(this["plotLabel"])); } set { this["plotLabel"] = value; } }
        public string panelID { get { return ((string)(this["panelID"])); } set { this["panelID"] = value; } }
        public string bundleID { get { return ((string)(this["bundleID"])); } set { this["bundleID"] = value; } }
        /// <summary>
        /// The column is typed ulong, so the unboxing cast matches what the column stores, and the
        /// setter passes a ulong without conversion.
        /// </summary>
        public ulong productQuantity { get { return ((ulong)(this["productQuantity"])); } set { this["productQuantity"] = value; } }
        public string sortOrder { get { return ((string)(this["sortOrder"])); } set { this["sortOrder"] = value; } }
        public string comment { get { return ((string)(this["comment"])); } set { this["comment"] = value; } }
        /// <summary>
        /// Throws InvalidCastException if JobID was never set, like the other value-type getters.
        /// </summary>
        public int JobID { get { return ((int)(this["JobID"])); } set { this["JobID"] = value; } }
        public string materialListDetailID { get { return ((string)(this["materialListDetailID"])); } set { this["materialListDetailID"] = value; } }
        /// <summary>
        /// Resolves the owning list through materialList_materialListDetail, the relation name
        /// fixed in InitClass.
        /// </summary>
        public materialListRow materialListRow { get { return ((materialListRow)(this.GetParentRow(this.Table.ParentRelations["materialList_materialListDetail"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["materialList_materialListDetail"]); } }
    }
    public partial class productDetailDataTable : DataTable {
        /// <summary>
        /// Product data for a detail row. The table has no key, so nothing here stops a detail row
        /// from having several productDetail children.
        /// </summary>
        public productDetailDataTable() {
            this.TableName = "productDetail";
            this.Columns.Add("productID", typeof(string));
            this.Columns.Add("productDescription", typeof(string));
            // Two bool columns. Reading either one while it is DBNull throws, so a flag that was
            // never set is not read as false.
            this.Columns.Add("isCuttable", typeof(bool));
            this.Columns.Add("isBlocking", typeof(bool));
            this.Columns.Add("materialListDetail_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal productDetailDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public productDetailRow NewproductDetailRow() { return ((productDetailRow)(this.NewRow())); }
        public void AddproductDetailRow(productDetailRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new productDetailRow(builder); }
        protected override Type GetRowType() { return typeof(productDetailRow); }
    }
    public partial class productDetailRow : DataRow {
        internal productDetailRow(DataRowBuilder rb) : base(rb) { }
        public string productID { get { return ((string)(this["productID"])); } set { this["productID"] = value; } }
        public string productDescription { get { return ((string)(this["productDescription"])); } set { this["productDescription"] = value; } }
        public bool isCuttable { get { return ((bool)(this["isCuttable"])); } set { this["isCuttable"] = value; } }
        public bool isBlocking { get { return ((bool)(this["isBlocking"])); } set { this["isBlocking"] = value; } }
        /// <summary>
        /// Parent accessor. The setter links this product row to a detail row by copying that row's
        /// materialListDetail_Id.
        /// </summary>
        public materialListDetailRow materialListDetailRow { get { return ((materialListDetailRow)(this.GetParentRow(this.Table.ParentRelations["materialListDetail_productDetail"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["materialListDetail_productDetail"]); } }
    }
    public partial class lengthDetailDataTable : DataTable {
        /// <summary>
        /// Length data for a detail row: a unit, a description and a numeric length.
        /// </summary>
        public lengthDetailDataTable() {
            this.TableName = "lengthDetail";
            this.Columns.Add("unitOfMeasurement", typeof(string));
            this.Columns.Add("lengthDescription", typeof(string));
            // decimalLength is stored as decimal, so values keep their decimal digits exactly
            // instead of being rounded to binary floating point; for example, 0.1 stays 0.1.
            this.Columns.Add("decimalLength", typeof(decimal));
            this.Columns.Add("materialListDetail_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal lengthDetailDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public lengthDetailRow NewlengthDetailRow() { return ((lengthDetailRow)(this.NewRow())); }
        public void AddlengthDetailRow(lengthDetailRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new lengthDetailRow(builder); }
        protected override Type GetRowType() { return typeof(lengthDetailRow); }
    }
    public partial class lengthDetailRow : DataRow {
        internal lengthDetailRow(DataRowBuilder rb) : base(rb) { }
        public string unitOfMeasurement { get { return ((string)(this["unitOfMeasurement"])); } set { this["unitOfMeasurement"] = value; } }
        public string lengthDescription { get { return ((string)(this["lengthDescription"])); } set { this["lengthDescription"] = value; } }
        /// <summary>
        /// The getter unboxes a decimal, and the setter takes a decimal, which the column stores as
        /// is.
        /// </summary>
        public decimal decimalLength { get { return ((decimal)(this["decimalLength"])); } set { this["decimalLength"] = value; } }
        public materialListDetailRow materialListDetailRow { get { return ((materialListDetailRow)(this.GetParentRow(this.Table.ParentRelations["materialListDetail_lengthDetail"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["materialListDetail_lengthDetail"]); } }
    }
    public partial class cuttingOperationsDataTable : DataTable {
        /// <summary>
        /// cuttingOperations has no data columns. Each row is just a key under a detail row that
        /// groups the cut rows pointing at it.
        /// </summary>
        public cuttingOperationsDataTable() {
            this.TableName = "cuttingOperations";
            DataColumn id = this.Columns.Add("cuttingOperations_Id", typeof(int));
            id.AutoIncrement = true; id.ColumnMapping = MappingType.Hidden;
            this.Constraints.Add(new UniqueConstraint(id, true));
            // Link up to the detail row. Together with the key above, this is the whole row.
            this.Columns.Add("materialListDetail_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal cuttingOperationsDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public cuttingOperationsRow NewcuttingOperationsRow() { return ((cuttingOperationsRow)(this.NewRow())); }
        public void AddcuttingOperationsRow(cuttingOperationsRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new cuttingOperationsRow(builder); }
        protected override Type GetRowType() { return typeof(cuttingOperationsRow); }
    }
    public partial class cuttingOperationsRow : DataRow {
        internal cuttingOperationsRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Parent accessor for the grouping row, through materialListDetail_cuttingOperations.
        /// </summary>
        public materialListDetailRow materialListDetailRow { get { return ((materialListDetailRow)(this.GetParentRow(this.Table.ParentRelations["materialListDetail_cuttingOperations"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["materialListDetail_cuttingOperations"]); } }
    }
    public partial class leftEndCutDataTable : DataTable {
        /// <summary>
        /// Left end cut: four double values placed under a cuttingOperations row.
        /// </summary>
        public leftEndCutDataTable() {
            this.TableName = "leftEndCut";
            this.Columns.Add("distanceFromFence", typeof(double));
            this.Columns.Add("distanceFromTableSurface", typeof(double));
            this.Columns.Add("cutAngle", typeof(double));
            this.Columns.Add("bevelAngle", typeof(double));
            this.Columns.Add("cuttingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal leftEndCutDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public leftEndCutRow NewleftEndCutRow() { return ((leftEndCutRow)(this.NewRow())); }
        public void AddleftEndCutRow(leftEndCutRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new leftEndCutRow(builder); }
        protected override Type GetRowType() { return typeof(leftEndCutRow); }
    }
    public partial class leftEndCutRow : DataRow {
        internal leftEndCutRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Reading any of the four doubles before it is set throws instead of yielding 0.
        /// </summary>
        public double distanceFromFence { get { return ((double)(this["distanceFromFence"])); } set { this["distanceFromFence"] = value; } }
        public double distanceFromTableSurface { get { return ((double)(this["distanceFromTableSurface"])); } set { this["distanceFromTableSurface"] = value; } }
        public double cutAngle { get { return ((double)(this["cutAngle"])); } set { this["cutAngle"] = value; } }
        public double bevelAngle { get { return ((double)(this["bevelAngle"])); } set { this["bevelAngle"] = value; } }
        /// <summary>
        /// Parent accessor through cuttingOperations_leftEndCut.
        /// </summary>
        public cuttingOperationsRow cuttingOperationsRow { get { return ((cuttingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["cuttingOperations_leftEndCut"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["cuttingOperations_leftEndCut"]); } }
    }
    public partial class rightEndCutDataTable : DataTable {
        /// <summary>
        /// Same four columns as leftEndCut. Which end a cut applies to is known only from the table
        /// the row sits in.
        /// </summary>
        public rightEndCutDataTable() {
            this.TableName = "rightEndCut";
            this.Columns.Add("distanceFromFence", typeof(double));
            this.Columns.Add("distanceFromTableSurface", typeof(double));
            this.Columns.Add("cutAngle", typeof(double));
            this.Columns.Add("bevelAngle", typeof(double));
            this.Columns.Add("cuttingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal rightEndCutDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public rightEndCutRow NewrightEndCutRow() { return ((rightEndCutRow)(this.NewRow())); }
        public void AddrightEndCutRow(rightEndCutRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new rightEndCutRow(builder); }
        protected override Type GetRowType() { return typeof(rightEndCutRow); }
    }
    public partial class rightEndCutRow : DataRow {
        internal rightEndCutRow(DataRowBuilder rb) : base(rb) { }
        public double distanceFromFence { get { return ((double)(this["distanceFromFence"])); } set { this["distanceFromFence"] = value; } }
        public double distanceFromTableSurface { get { return ((double)(this["distanceFromTableSurface"])); } set { this["distanceFromTableSurface"] = value; } }
        public double cutAngle { get { return ((double)(this["cutAngle"])); } set { this["cutAngle"] = value; } }
        public double bevelAngle { get { return ((double)(this["bevelAngle"])); } set { this["bevelAngle"] = value; } }
        /// <summary>
        /// Same parent pattern as the left end, through its own relation name,
        /// cuttingOperations_rightEndCut.
        /// </summary>
        public cuttingOperationsRow cuttingOperationsRow { get { return ((cuttingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["cuttingOperations_rightEndCut"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["cuttingOperations_rightEndCut"]); } }
    }
    public partial class rectangularCutDataTable : DataTable {
        /// <summary>
        /// Rectangular cut: position along the joist and from its top, plus the hole's length and
        /// width, all doubles.
        /// </summary>
        public rectangularCutDataTable() {
            this.TableName = "rectangularCut";
            this.Columns.Add("distanceAlongTheJoist", typeof(double));
            this.Columns.Add("distanceFromTopOfJoist", typeof(double));
            this.Columns.Add("lengthOfHole", typeof(double));
            this.Columns.Add("widthOfHole", typeof(double));
            this.Columns.Add("cuttingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal rectangularCutDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public rectangularCutRow NewrectangularCutRow() { return ((rectangularCutRow)(this.NewRow())); }
        public void AddrectangularCutRow(rectangularCutRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new rectangularCutRow(builder); }
        protected override Type GetRowType() { return typeof(rectangularCutRow); }
    }
    public partial class rectangularCutRow : DataRow {
        internal rectangularCutRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Double getters return exactly what was stored; no unit conversion or rounding happens
        /// here.
        /// </summary>
        public double distanceAlongTheJoist { get { return ((double)(this["distanceAlongTheJoist"])); } set { this["distanceAlongTheJoist"] = value; } }
        public double distanceFromTopOfJoist { get { return ((double)(this["distanceFromTopOfJoist"])); } set { this["distanceFromTopOfJoist"] = value; } }
        public double lengthOfHole { get { return ((double)(this["lengthOfHole"])); } set { this["lengthOfHole"] = value; } }
        public double widthOfHole { get { return ((double)(this["widthOfHole"])); } set { this["widthOfHole"] = value; } }
        public cuttingOperationsRow cuttingOperationsRow { get { return ((cuttingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["cuttingOperations_rectangularCut"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["cuttingOperations_rectangularCut"]); } }
    }
    public partial class roundCutDataTable : DataTable {
        /// <summary>
        /// Round cut: the same two position columns as the rectangular cut, with one diameter in
        /// place of length and width.
        /// </summary>
        public roundCutDataTable() {
            this.TableName = "roundCut";
            this.Columns.Add("distanceAlongTheJoist", typeof(double));
            this.Columns.Add("distanceFromTopOfJoist", typeof(double));
            this.Columns.Add("holeDiameter", typeof(double));
            this.Columns.Add("cuttingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal roundCutDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public roundCutRow NewroundCutRow() { return ((roundCutRow)(this.NewRow())); }
        public void AddroundCutRow(roundCutRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new roundCutRow(builder); }
        protected override Type GetRowType() { return typeof(roundCutRow); }
    }
    public partial class roundCutRow : DataRow {
        internal roundCutRow(DataRowBuilder rb) : base(rb) { }
        public double distanceAlongTheJoist { get { return ((double)(this["distanceAlongTheJoist"])); } set { this["distanceAlongTheJoist"] = value; } }
        public double distanceFromTopOfJoist { get { return ((double)(this["distanceFromTopOfJoist"])); } set { this["distanceFromTopOfJoist"] = value; } }
        public double holeDiameter { get { return ((double)(this["holeDiameter"])); } set { this["holeDiameter"] = value; } }
        public cuttingOperationsRow cuttingOperationsRow { get { return ((cuttingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["cuttingOperations_roundCut"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["cuttingOperations_roundCut"]); } }
    }
    public partial class ovalCutDataTable : DataTable {
        /// <summary>
        /// The oval cut uses the column names x, y, length and width instead of the joist-based
        /// names of the rectangular and round cuts.
        /// </summary>
        public ovalCutDataTable() {
            this.TableName = "ovalCut";
            this.Columns.Add("x", typeof(double));
            this.Columns.Add("y", typeof(double));
            this.Columns.Add("length", typeof(double));
            this.Columns.Add("width", typeof(double));
            this.Columns.Add("cuttingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal ovalCutDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public ovalCutRow NewovalCutRow() { return ((ovalCutRow)(this.NewRow())); }
        public void AddovalCutRow(ovalCutRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new ovalCutRow(builder); }
        protected override Type GetRowType() { return typeof(ovalCutRow); }
    }
    public partial class ovalCutRow : DataRow {
        internal ovalCutRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// These short names are also the XML element names WriteXml uses for the columns, since
        /// they keep the default element mapping.
        /// </summary>
        public double x { get { return ((double)(this["x"])); } set { this["x"] = value; } }
        public double y { get { return ((double)(this["y"])); } set { this["y"] = value; } }
        public double length { get { return ((double)(this["length"])); } set { this["length"] = value; } }
        public double width { get { return ((double)(this["width"])); } set { this["width"] = value; } }
        public cuttingOperationsRow cuttingOperationsRow { get { return ((cuttingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["cuttingOperations_ovalCut"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["cuttingOperations_ovalCut"]); } }
    }
    public partial class markingOperationsDataTable : DataTable {
        /// <summary>
        /// Grouping table for marks, built like cuttingOperations: an auto-increment key plus a
        /// hidden link to its detail row.
        /// </summary>
        public markingOperationsDataTable() {
            this.TableName = "markingOperations";
            DataColumn id = this.Columns.Add("markingOperations_Id", typeof(int));
            id.AutoIncrement = true; id.ColumnMapping = MappingType.Hidden;
            this.Constraints.Add(new UniqueConstraint(id, true));
            this.Columns.Add("materialListDetail_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal markingOperationsDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public markingOperationsRow NewmarkingOperationsRow() { return ((markingOperationsRow)(this.NewRow())); }
        public void AddmarkingOperationsRow(markingOperationsRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new markingOperationsRow(builder); }
        protected override Type GetRowType() { return typeof(markingOperationsRow); }
    }
    public partial class markingOperationsRow : DataRow {
        internal markingOperationsRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Parent accessor. It returns null when the marking group's link column is DBNull or names
        /// no detail row.
        /// </summary>
        public materialListDetailRow materialListDetailRow { get { return ((materialListDetailRow)(this.GetParentRow(this.Table.ParentRelations["materialListDetail_markingOperations"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["materialListDetail_markingOperations"]); } }
    }
    public partial class accessoryLabelDataTable : DataTable {
        /// <summary>
        /// accessoryLabel puts textForLabel before lengthToMark, while holeLabel has the same two
        /// columns in the opposite order. Positional access by index therefore differs between the
        /// two tables.
        /// </summary>
        public accessoryLabelDataTable() {
            this.TableName = "accessoryLabel";
            this.Columns.Add("textForLabel", typeof(string));
            this.Columns.Add("lengthToMark", typeof(double));
            this.Columns.Add("markingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal accessoryLabelDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public accessoryLabelRow NewaccessoryLabelRow() { return ((accessoryLabelRow)(this.NewRow())); }
        public void AddaccessoryLabelRow(accessoryLabelRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new accessoryLabelRow(builder); }
        protected override Type GetRowType() { return typeof(accessoryLabelRow); }
    }
    public partial class accessoryLabelRow : DataRow {
        internal accessoryLabelRow(DataRowBuilder rb) : base(rb) { }
        public string textForLabel { get { return ((string)(this["textForLabel"])); } set { this["textForLabel"] = value; } }
        /// <summary>
        /// lengthToMark is a double column, so values written through this setter are stored as
        /// doubles and the getter's unboxing cast matches them.
        /// </summary>
        public double lengthToMark { get { return ((double)(this["lengthToMark"])); } set { this["lengthToMark"] = value; } }
        public markingOperationsRow markingOperationsRow { get { return ((markingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["markingOperations_accessoryLabel"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["markingOperations_accessoryLabel"]); } }
    }
    public partial class doubleMarkDataTable : DataTable {
        /// <summary>
        /// doubleMark holds two lengths per row, lengthToMark1 and lengthToMark2, in that order.
        /// </summary>
        public doubleMarkDataTable() {
            this.TableName = "doubleMark";
            this.Columns.Add("lengthToMark1", typeof(double));
            this.Columns.Add("lengthToMark2", typeof(double));
            this.Columns.Add("markingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal doubleMarkDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public doubleMarkRow NewdoubleMarkRow() { return ((doubleMarkRow)(this.NewRow())); }
        public void AdddoubleMarkRow(doubleMarkRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new doubleMarkRow(builder); }
        protected override Type GetRowType() { return typeof(doubleMarkRow); }
    }
    public partial class doubleMarkRow : DataRow {
        internal doubleMarkRow(DataRowBuilder rb) : base(rb) { }
        public double lengthToMark1 { get { return ((double)(this["lengthToMark1"])); } set { this["lengthToMark1"] = value; } }
        public double lengthToMark2 { get { return ((double)(this["lengthToMark2"])); } set { this["lengthToMark2"] = value; } }
        public markingOperationsRow markingOperationsRow { get { return ((markingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["markingOperations_doubleMark"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["markingOperations_doubleMark"]); } }
    }
    public partial class holeLabelDataTable : DataTable {
        /// <summary>
        /// Columns run lengthToMark, textForLabel, then the hidden link. ItemArray index 0 is the
        /// length here, but it is the text in accessoryLabel.
        /// </summary>
        public holeLabelDataTable() {
            this.TableName = "holeLabel";
            this.Columns.Add("lengthToMark", typeof(double));
            this.Columns.Add("textForLabel", typeof(string));
            this.Columns.Add("markingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal holeLabelDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public holeLabelRow NewholeLabelRow() { return ((holeLabelRow)(this.NewRow())); }
        public void AddholeLabelRow(holeLabelRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new holeLabelRow(builder); }
        protected override Type GetRowType() { return typeof(holeLabelRow); }
    }
    public partial class holeLabelRow : DataRow {
        internal holeLabelRow(DataRowBuilder rb) : base(rb) { }
        public double lengthToMark { get { return ((double)(this["lengthToMark"])); } set { this["lengthToMark"] = value; } }
        public string textForLabel { get { return ((string)(this["textForLabel"])); } set { this["textForLabel"] = value; } }
        public markingOperationsRow markingOperationsRow { get { return ((markingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["markingOperations_holeLabel"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["markingOperations_holeLabel"]); } }
    }
    public partial class intersectLabelDataTable : DataTable {
        /// <summary>
        /// intersectLabel has the holeLabel columns plus a justification string.
        /// </summary>
        public intersectLabelDataTable() {
            this.TableName = "intersectLabel";
            this.Columns.Add("lengthToMark", typeof(double));
            this.Columns.Add("textForLabel", typeof(string));
            this.Columns.Add("justification", typeof(string));
            this.Columns.Add("markingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal intersectLabelDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public intersectLabelRow NewintersectLabelRow() { return ((intersectLabelRow)(this.NewRow())); }
        public void AddintersectLabelRow(intersectLabelRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new intersectLabelRow(builder); }
        protected override Type GetRowType() { return typeof(intersectLabelRow); }
    }
    public partial class intersectLabelRow : DataRow {
        internal intersectLabelRow(DataRowBuilder rb) : base(rb) { }
        public double lengthToMark { get { return ((double)(this["lengthToMark"])); } set { this["lengthToMark"] = value; } }
        public string textForLabel { get { return ((string)(this["textForLabel"])); } set { this["textForLabel"] = value; } }
        /// <summary>
        /// justification is free text; its value is not checked here.
        /// </summary>
        public string justification { get { return ((string)(this["justification"])); } set { this["justification"] = value; } }
        public markingOperationsRow markingOperationsRow { get { return ((markingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["markingOperations_intersectLabel"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["markingOperations_intersectLabel"]); } }
    }
    public partial class singleMarkDataTable : DataTable {
        /// <summary>
        /// singleMark holds one length per row, the one-value counterpart of doubleMark.
        /// </summary>
        public singleMarkDataTable() {
            this.TableName = "singleMark";
            this.Columns.Add("lengthToMark", typeof(double));
            this.Columns.Add("markingOperations_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal singleMarkDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        public singleMarkRow NewsingleMarkRow() { return ((singleMarkRow)(this.NewRow())); }
        public void AddsingleMarkRow(singleMarkRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new singleMarkRow(builder); }
        protected override Type GetRowType() { return typeof(singleMarkRow); }
    }
    public partial class singleMarkRow : DataRow {
        internal singleMarkRow(DataRowBuilder rb) : base(rb) { }
        public double lengthToMark { get { return ((double)(this["lengthToMark"])); } set { this["lengthToMark"] = value; } }
        public markingOperationsRow markingOperationsRow { get { return ((markingOperationsRow)(this.GetParentRow(this.Table.ParentRelations["markingOperations_singleMark"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["markingOperations_singleMark"]); } }
    }
    public partial class panelDefinitionDataTable : DataTable {
        /// <summary>
        /// panelDefinition has no data columns, only the hidden link to a root row, so its rows
        /// record nothing beyond which import they belong to.
        /// </summary>
        public panelDefinitionDataTable() {
            this.TableName = "panelDefinition";
            // This column name matches the root table's key, which is how the
            // MaterialListImport_panelDefinition relation in InitClass finds it.
            this.Columns.Add("MaterialListImport_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal panelDefinitionDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        /// <summary>
        /// As with the other New methods, the returned row is detached until it is passed to
        /// AddpanelDefinitionRow.
        /// </summary>
        public panelDefinitionRow NewpanelDefinitionRow() { return ((panelDefinitionRow)(this.NewRow())); }
        public void AddpanelDefinitionRow(panelDefinitionRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new panelDefinitionRow(builder); }
        protected override Type GetRowType() { return typeof(panelDefinitionRow); }
    }
    public partial class panelDefinitionRow : DataRow {
        internal panelDefinitionRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Reads the owning root row through MaterialListImport_panelDefinition, or returns null
        /// when no root row matches.
        /// </summary>
        public materialListImportRow materialListImportRow { get { return ((materialListImportRow)(this.GetParentRow(this.Table.ParentRelations["MaterialListImport_panelDefinition"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["MaterialListImport_panelDefinition"]); } }
    }
}
