// Typed DataSet tables of MaterialListProductSummary, in the form the DataSet designer writes them.
#pragma warning disable 1591
using System;
using System.Data;

public partial class MaterialListProductSummary : DataSet {
    /// <summary>
    /// Creating the DataSet runs InitClass, so both table properties and the relation exist from
    /// the moment the constructor returns.
    /// </summary>
    public MaterialListProductSummary() { this.InitClass(); }
    private materialListProductSummaryDataTable tablematerialListProductSummary;
    public materialListProductSummaryDataTable materialListProductSummary { get { return this.tablematerialListProductSummary; } }
    private productSummaryDataTable tableproductSummary;
    public productSummaryDataTable productSummary { get { return this.tableproductSummary; } }
    private void InitClass() {
        this.DataSetName = "MaterialListProductSummary";
        this.tablematerialListProductSummary = new materialListProductSummaryDataTable();
        this.Tables.Add(this.tablematerialListProductSummary);
        this.tableproductSummary = new productSummaryDataTable();
        this.Tables.Add(this.tableproductSummary);
        // The relation links the parent's materialListProductSummary_Id to the same-named child
        // column. The false argument creates no foreign key constraint, so a child row may hold an
        // Id that no parent has. Nested makes XML output place each productSummary element inside
        // its parent's element.
        this.Relations.Add(new DataRelation("materialListProductSummary_productSummary", this.tablematerialListProductSummary.Columns["materialListProductSummary_Id"], this.tableproductSummary.Columns["materialListProductSummary_Id"], false) { Nested = true });
    }
    public partial class materialListProductSummaryDataTable : DataTable {
        public materialListProductSummaryDataTable() {
            this.TableName = "materialListProductSummary";
            // The Id is the only column of the parent table; it exists to key the relation rather
            // than to carry data.
            DataColumn id = this.Columns.Add("materialListProductSummary_Id", typeof(int));
            // With the default seed 0 and step 1, rows get Ids 0, 1, 2 in the order they are
            // added. Hidden mapping keeps the Id out of written XML, where nesting already
            // expresses the link.
            id.AutoIncrement = true; id.ColumnMapping = MappingType.Hidden;
            // Passing true makes this unique constraint the table's primary key.
            this.Constraints.Add(new UniqueConstraint(id, true));
        }
        /// <summary>
        /// The table argument is ignored, so the result is the same empty table the parameterless
        /// constructor builds.
        /// </summary>
        internal materialListProductSummaryDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        /// <summary>
        /// NewRow goes through NewRowFromBuilder, so the cast always succeeds. The row stays
        /// detached until AddmaterialListProductSummaryRow adds it.
        /// </summary>
        public materialListProductSummaryRow NewmaterialListProductSummaryRow() { return ((materialListProductSummaryRow)(this.NewRow())); }
        public void AddmaterialListProductSummaryRow(materialListProductSummaryRow row) { this.Rows.Add(row); }
        /// <summary>
        /// This override and GetRowType make DataTable create and report the typed row class
        /// instead of plain DataRow.
        /// </summary>
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new materialListProductSummaryRow(builder); }
        protected override Type GetRowType() { return typeof(materialListProductSummaryRow); }
    }
    public partial class materialListProductSummaryRow : DataRow {
        internal materialListProductSummaryRow(DataRowBuilder rb) : base(rb) { }
    }
    public partial class productSummaryDataTable : DataTable {
        public productSummaryDataTable() {
            this.TableName = "productSummary";
            this.Columns.Add("decimalLength", typeof(decimal));
            this.Columns.Add("isCuttable", typeof(bool));
            this.Columns.Add("jobID", typeof(string));
            this.Columns.Add("planLevel", typeof(string));
            this.Columns.Add("productID", typeof(string));
            this.Columns.Add("productQuantity", typeof(ulong));
            this.Columns.Add("productDescription", typeof(string));
            this.Columns.Add("unitOfMeasurement", typeof(string));
            this.Columns.Add("projectGroup", typeof(string));
            this.Columns.Add("projectName", typeof(string));
            this.Columns.Add("siteName", typeof(string));
            this.Columns.Add("jobName", typeof(string));
            this.Columns.Add("materialList", typeof(string));
            // This is the child side of the relation. It is neither unique nor auto-increment, and
            // is normally filled by setting the row's materialListProductSummaryRow property.
            this.Columns.Add("materialListProductSummary_Id", typeof(int)).ColumnMapping = MappingType.Hidden;
        }
        internal productSummaryDataTable(DataTable table) : this() { }
        internal void InitVars() { }
        /// <summary>
        /// The new row holds DBNull in every column until values are set, since no column defines a
        /// default.
        /// </summary>
        public productSummaryRow NewproductSummaryRow() { return ((productSummaryRow)(this.NewRow())); }
        public void AddproductSummaryRow(productSummaryRow row) { this.Rows.Add(row); }
        protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new productSummaryRow(builder); }
        protected override Type GetRowType() { return typeof(productSummaryRow); }
    }
    public partial class productSummaryRow : DataRow {
        internal productSummaryRow(DataRowBuilder rb) : base(rb) { }
        /// <summary>
        /// Each getter casts the stored object directly, so reading a column still holding DBNull
        /// throws InvalidCastException. For example, reading decimalLength on a fresh row before
        /// setting it fails.
        /// </summary>
        public decimal decimalLength { get { return ((decimal)(this["decimalLength"])); } set { this["decimalLength"] = value; } }
        public bool isCuttable { get { return ((bool)(this["isCuttable"])); } set { this["isCuttable"] = value; } }
        public string jobID { get { return ((string)(this["jobID"])); } set { this["jobID"] = value; } }
        public string planLevel { get { return ((string)(this["planLevel"])); } set { this["planLevel"] = value; } }
        public string productID { get { return ((string)(this["productID"])); } set { this["productID"] = value; } }
        /// <summary>
        /// The column is declared as ulong, so assigning through the indexer needs a value
        /// convertible to ulong. Negative quantities cannot be stored.
        /// </summary>
        public ulong productQuantity { get { return ((ulong)(this["productQuantity"])); } set { this["productQuantity"] = value; } }
        public string productDescription { get { return ((string)(this["productDescription"])); } set { this["productDescription"] = value; } }
        public string unitOfMeasurement { get { return ((string)(this["unitOfMeasurement"])); } set { this["unitOfMeasurement"] = value; } }
        public string projectGroup { get { return ((string)(this["projectGroup"])); } set { this["projectGroup"] = value; } }
        public string projectName { get { return ((string)(this["projectName"])); } set { this["projectName"] = value; } }
        public string siteName { get { return ((string)(this["siteName"])); } set { this["siteName"] = value; } }
        public string jobName { get { return ((string)(this["jobName"])); } set { this["jobName"] = value; } }
        public string materialList { get { return ((string)(this["materialList"])); } set { this["materialList"] = value; } }
        /// <summary>
        /// The getter looks up the parent whose Id equals this row's materialListProductSummary_Id
        /// and returns null when none matches. The setter copies the parent's Id into this row,
        /// linking it for nesting.
        /// </summary>
        public materialListProductSummaryRow materialListProductSummaryRow { get { return ((materialListProductSummaryRow)(this.GetParentRow(this.Table.ParentRelations["materialListProductSummary_productSummary"]))); } set { this.SetParentRow(value, this.Table.ParentRelations["materialListProductSummary_productSummary"]); } }
    }
}
