/*
 * Builds an in-memory relational schema as an untyped ADO.NET DataSet. NewDataSet creates an empty
 * DataSet and passes it to InitDb. InitDb first adds each table with its columns, the null,
 * read-only and length limits of each column, and a primary key, which for most tables is a
 * negative auto-increment. It then adds the foreign-key relations and sets their delete and update
 * rules. Only after InitDb returns does NewDataSet set EnforceConstraints to true and
 * CaseSensitive to false, and it rethrows any failure along the way as one wrapping exception.
 * Nothing is kept between calls, so each call works only on its own local DataSet.
 */
namespace MimeRia.Infrastructure.JalriTo {
    using System;
    using System.Data;
    
    /// <summary>
    /// Builds the untyped ADO.NET schema for the fabrication planning data: every table, key,
    /// column limit and relation is declared here, and callers get a fresh, empty DataSet from
    /// NewDataSet.
    /// </summary>
    public class OrmDataSet {
        
        /// <summary>
        /// The private constructor means no instance is ever created; the class is used only
        /// through its static factory.
        /// </summary>
        private OrmDataSet() {
        }
        
        /// <summary>
        /// Returns a new, empty DataSet with all tables and relations in place. Each call builds a
        /// separate schema, so rows added to one returned DataSet never appear in another.
        /// </summary>
        public static DataSet NewDataSet() {
            // The string passed here becomes DataSetName. ADO.NET uses that name as the root
            // element when the DataSet is written as XML, so renaming it changes the outer element
            // of any XML this DataSet writes.
            DataSet ds = new DataSet("OrmDataSet");
            // The try covers InitDb and both property settings, so every failure while building
            // the schema reaches the single catch below. One such failure is a misspelled column
            // name that makes a Columns lookup return null. The failure then leaves as the
            // wrapping exception instead of with its raw type.
            try {
                // The schema is built while EnforceConstraints still has its default value and the
                // tables are still empty, so no row is checked during construction.
                OrmDataSet.InitDb(ds);
                // With constraints enforced, any later insert, update or delete that breaks a
                // primary key, a foreign key, a MaxLength or an AllowDBNull rule throws at once
                // instead of being deferred.
                ds.EnforceConstraints = true;
                // String comparisons in unique constraints, Select filters and sorting ignore
                // case. For example, "FT" and "ft" in the Precision or UnitOfMeasure key columns
                // count as the same key, so the second insert throws a ConstraintException.
                ds.CaseSensitive = false;
            }
            catch (System.Exception ex) {
                // Whatever the cause, callers receive a plain Exception with this fixed text. The
                // original NullReferenceException, ArgumentException or other error is kept only
                // as InnerException, so construction failures must be diagnosed from there. The
                // half-built DataSet is dropped, because ds is returned only after every step has
                // succeeded.
                throw new Exception("An invalid DataSet was detected.", ex);
            }
            // The returned DataSet holds no rows. Because constraints are already on, a caller
            // loading data must add parent rows before their child rows. The alternative is to set
            // EnforceConstraints to false while loading and back to true afterwards. At that point
            // every row is checked at once, and any violation throws a ConstraintException.
            return ds;
        }
        
        /// <summary>
        /// Adds every table first and every relation after. A relation looks up its parent and
        /// child tables by name, so a table that did not exist yet would give a null column and
        /// make the relation call throw. Keep new tables above the relation block.
        /// </summary>
        private static void InitDb(DataSet ds) {
            // Each table follows the same pattern. Columns are added with their nullability,
            // editability and string limit, the primary key is set, and for most tables the key is
            // then made a negative auto-increment.
            DataTable dataTable0 = ds.Tables.Add("AppVersion");
            // AppVersion takes part in no relation, so only its own key, null and length rules
            // apply to it. VerID auto-increments, so NewRow fills in the next negative value as
            // soon as the row is created, and callers need not supply one.
            dataTable0.Columns.Add("VerID", typeof(int));
            dataTable0.Columns["VerID"].AllowDBNull = false;
            // ReadOnly on the key means its value cannot be changed once the row is in the table.
            // A ReadOnlyException is thrown if code tries.
            dataTable0.Columns["VerID"].ReadOnly = true;
            dataTable0.Columns.Add("VerNum", typeof(string));
            // VerNum is required, and no default value is declared for it. Adding a row whose
            // VerNum is still DBNull therefore throws a NoNullAllowedException.
            dataTable0.Columns["VerNum"].AllowDBNull = false;
            dataTable0.Columns["VerNum"].ReadOnly = false;
            // With MaxLength set, assigning a longer string throws an ArgumentException instead of
            // truncating. For example, a 41-character version number is rejected here.
            dataTable0.Columns["VerNum"].MaxLength = 40;
            // dataTable9 and the other dataTableN aliases made just before each key assignment
            // point to the same table object as the table variable above them. They do not create
            // a copy.
            DataTable dataTable9 = dataTable0;
            // Setting PrimaryKey also adds a UniqueConstraint and forces AllowDBNull to false on
            // the key column, so duplicate or null keys are rejected.
            dataTable9.PrimaryKey = new DataColumn[] {
                    dataTable0.Columns["VerID"]};
            // Auto-increment is switched on after the primary key is set. PrimaryKey[0] is the
            // same column object, so the order of these two steps does not change the result.
            dataTable0.PrimaryKey[0].AutoIncrement = true;
            // Generated keys start at -1000000 and count down by 1, giving -1000000, -1000001,
            // -1000002 and so on. Because they are always negative, they cannot collide with zero
            // or positive key values loaded into the same table. The int range allows about 2.1
            // billion generated rows before it overflows.
            dataTable0.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable0.PrimaryKey[0].AutoIncrementStep = -1L;
            // ArchiCADSequence holds only a generated key and an optional name of at most 20
            // characters. No relation refers to it, so its rows can be added and deleted without
            // regard to any other table.
            DataTable dataTable10 = ds.Tables.Add("ArchiCADSequence");
            dataTable10.Columns.Add("SequenceID", typeof(int));
            dataTable10.Columns["SequenceID"].AllowDBNull = false;
            dataTable10.Columns["SequenceID"].ReadOnly = true;
            dataTable10.Columns.Add("SequenceName", typeof(string));
            dataTable10.Columns["SequenceName"].AllowDBNull = true;
            dataTable10.Columns["SequenceName"].ReadOnly = false;
            dataTable10.Columns["SequenceName"].MaxLength = 20;
            DataTable dataTable19 = dataTable10;
            dataTable19.PrimaryKey = new DataColumn[] {
                    dataTable10.Columns["SequenceID"]};
            dataTable10.PrimaryKey[0].AutoIncrement = true;
            dataTable10.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable10.PrimaryKey[0].AutoIncrementStep = -1L;
            // AuthorizationPermissionsMap is a child of both Role and AuthorizationType, through
            // relations added at the end of InitDb. Every column is required. RoleID,
            // AuthorizationTypeID, AttributeName, PropertyKey, PropertyValue and CRUDPermission
            // must all hold values before the row is added. Both IDs must also already exist in
            // their parent tables, or the add throws.
            DataTable dataTable20 = ds.Tables.Add("AuthorizationPermissionsMap");
            dataTable20.Columns.Add("AuthorizationPermissionsMapID", typeof(int));
            dataTable20.Columns["AuthorizationPermissionsMapID"].AllowDBNull = false;
            dataTable20.Columns["AuthorizationPermissionsMapID"].ReadOnly = true;
            dataTable20.Columns.Add("RoleID", typeof(int));
            dataTable20.Columns["RoleID"].AllowDBNull = false;
            dataTable20.Columns["RoleID"].ReadOnly = false;
            dataTable20.Columns.Add("AuthorizationTypeID", typeof(int));
            dataTable20.Columns["AuthorizationTypeID"].AllowDBNull = false;
            dataTable20.Columns["AuthorizationTypeID"].ReadOnly = false;
            dataTable20.Columns.Add("AttributeName", typeof(string));
            dataTable20.Columns["AttributeName"].AllowDBNull = false;
            dataTable20.Columns["AttributeName"].ReadOnly = false;
            // AttributeName allows 100 characters, while PropertyKey, PropertyValue and
            // CRUDPermission below allow 50 each. For example, a 60-character text is accepted as
            // an AttributeName but throws when assigned to PropertyKey.
            dataTable20.Columns["AttributeName"].MaxLength = 100;
            dataTable20.Columns.Add("PropertyKey", typeof(string));
            dataTable20.Columns["PropertyKey"].AllowDBNull = false;
            dataTable20.Columns["PropertyKey"].ReadOnly = false;
            dataTable20.Columns["PropertyKey"].MaxLength = 50;
            dataTable20.Columns.Add("PropertyValue", typeof(string));
            dataTable20.Columns["PropertyValue"].AllowDBNull = false;
            dataTable20.Columns["PropertyValue"].ReadOnly = false;
            dataTable20.Columns["PropertyValue"].MaxLength = 50;
            dataTable20.Columns.Add("CRUDPermission", typeof(string));
            dataTable20.Columns["CRUDPermission"].AllowDBNull = false;
            dataTable20.Columns["CRUDPermission"].ReadOnly = false;
            // CRUDPermission is plain text. The schema does not restrict it to particular letters
            // or words; it requires only a non-null value of at most 50 characters.
            dataTable20.Columns["CRUDPermission"].MaxLength = 50;
            DataTable dataTable29 = dataTable20;
            dataTable29.PrimaryKey = new DataColumn[] {
                    dataTable20.Columns["AuthorizationPermissionsMapID"]};
            dataTable20.PrimaryKey[0].AutoIncrement = true;
            dataTable20.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable20.PrimaryKey[0].AutoIncrementStep = -1L;
            // AuthorizationType only ever acts as a parent.
            // AuthorizationPermissionsMap.AuthorizationTypeID must match its generated key, and a
            // type that still has map rows cannot be deleted. AuthorizationTypeName is required
            // but has no unique constraint, so two types may share a name.
            DataTable dataTable30 = ds.Tables.Add("AuthorizationType");
            dataTable30.Columns.Add("AuthorizationTypeID", typeof(int));
            dataTable30.Columns["AuthorizationTypeID"].AllowDBNull = false;
            dataTable30.Columns["AuthorizationTypeID"].ReadOnly = true;
            dataTable30.Columns.Add("AuthorizationTypeName", typeof(string));
            dataTable30.Columns["AuthorizationTypeName"].AllowDBNull = false;
            dataTable30.Columns["AuthorizationTypeName"].ReadOnly = false;
            dataTable30.Columns["AuthorizationTypeName"].MaxLength = 100;
            DataTable dataTable33 = dataTable30;
            dataTable33.PrimaryKey = new DataColumn[] {
                    dataTable30.Columns["AuthorizationTypeID"]};
            dataTable30.PrimaryKey[0].AutoIncrement = true;
            dataTable30.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable30.PrimaryKey[0].AutoIncrementStep = -1L;
            // BatchedMaterialListDetail has two required parents, MaterialListDetail and
            // WorkOrder, and neither relation cascades. A detail row or work order named here can
            // be neither deleted nor re-keyed until its batched rows are removed. A batched row
            // can be added only after both of its parents exist.
            DataTable dataTable34 = ds.Tables.Add("BatchedMaterialListDetail");
            dataTable34.Columns.Add("BatchedMaterialListDetailID", typeof(int));
            dataTable34.Columns["BatchedMaterialListDetailID"].AllowDBNull = false;
            dataTable34.Columns["BatchedMaterialListDetailID"].ReadOnly = true;
            dataTable34.Columns.Add("MaterialListDetailID", typeof(int));
            dataTable34.Columns["MaterialListDetailID"].AllowDBNull = false;
            dataTable34.Columns["MaterialListDetailID"].ReadOnly = false;
            dataTable34.Columns.Add("WorkOrderID", typeof(int));
            dataTable34.Columns["WorkOrderID"].AllowDBNull = false;
            dataTable34.Columns["WorkOrderID"].ReadOnly = false;
            // OutfeedCartID and PhysicalCartID are optional strings of up to 40 characters. No
            // relation ties them to Cart, whose CartID is an int, so neither is checked against
            // any table.
            dataTable34.Columns.Add("OutfeedCartID", typeof(string));
            dataTable34.Columns["OutfeedCartID"].AllowDBNull = true;
            dataTable34.Columns["OutfeedCartID"].ReadOnly = false;
            dataTable34.Columns["OutfeedCartID"].MaxLength = 40;
            dataTable34.Columns.Add("PhysicalCartID", typeof(string));
            dataTable34.Columns["PhysicalCartID"].AllowDBNull = true;
            dataTable34.Columns["PhysicalCartID"].ReadOnly = false;
            dataTable34.Columns["PhysicalCartID"].MaxLength = 40;
            dataTable34.Columns.Add("BundleOrder", typeof(string));
            dataTable34.Columns["BundleOrder"].AllowDBNull = true;
            dataTable34.Columns["BundleOrder"].ReadOnly = false;
            dataTable34.Columns["BundleOrder"].MaxLength = 40;
            // BoardSequence, PieceWithinBoardSequence and PieceSequence are optional ints with no
            // range or uniqueness rule. Two rows may share a sequence, and zero or negative values
            // are stored as given.
            dataTable34.Columns.Add("BoardSequence", typeof(int));
            dataTable34.Columns["BoardSequence"].AllowDBNull = true;
            dataTable34.Columns["BoardSequence"].ReadOnly = false;
            dataTable34.Columns.Add("PieceWithinBoardSequence", typeof(int));
            dataTable34.Columns["PieceWithinBoardSequence"].AllowDBNull = true;
            dataTable34.Columns["PieceWithinBoardSequence"].ReadOnly = false;
            dataTable34.Columns.Add("PieceSequence", typeof(int));
            dataTable34.Columns["PieceSequence"].AllowDBNull = true;
            dataTable34.Columns["PieceSequence"].ReadOnly = false;
            // This ProductItemID is optional and no relation covers it, so it is checked against
            // neither TJProductItem nor NonTJProductItem.
            dataTable34.Columns.Add("ProductItemID", typeof(int));
            dataTable34.Columns["ProductItemID"].AllowDBNull = true;
            dataTable34.Columns["ProductItemID"].ReadOnly = false;
            DataTable dataTable55 = dataTable34;
            dataTable55.PrimaryKey = new DataColumn[] {
                    dataTable34.Columns["BatchedMaterialListDetailID"]};
            dataTable34.PrimaryKey[0].AutoIncrement = true;
            dataTable34.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable34.PrimaryKey[0].AutoIncrementStep = -1L;
            // Cart rows must name an existing WorkOrder, and WorkOrderIDCart blocks deleting or
            // re-keying a work order that still has carts. Only the key and WorkOrderID are
            // required; OutfeedCartName and LastCompletionSequence may be null.
            DataTable dataTable56 = ds.Tables.Add("Cart");
            dataTable56.Columns.Add("CartID", typeof(int));
            dataTable56.Columns["CartID"].AllowDBNull = false;
            dataTable56.Columns["CartID"].ReadOnly = true;
            dataTable56.Columns.Add("OutfeedCartName", typeof(string));
            dataTable56.Columns["OutfeedCartName"].AllowDBNull = true;
            dataTable56.Columns["OutfeedCartName"].ReadOnly = false;
            dataTable56.Columns["OutfeedCartName"].MaxLength = 40;
            dataTable56.Columns.Add("LastCompletionSequence", typeof(int));
            dataTable56.Columns["LastCompletionSequence"].AllowDBNull = true;
            dataTable56.Columns["LastCompletionSequence"].ReadOnly = false;
            dataTable56.Columns.Add("WorkOrderID", typeof(int));
            dataTable56.Columns["WorkOrderID"].AllowDBNull = false;
            dataTable56.Columns["WorkOrderID"].ReadOnly = false;
            DataTable dataTable62 = dataTable56;
            dataTable62.PrimaryKey = new DataColumn[] {
                    dataTable56.Columns["CartID"]};
            dataTable56.PrimaryKey[0].AutoIncrement = true;
            dataTable56.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable56.PrimaryKey[0].AutoIncrementStep = -1L;
            // ConcreteJobToProcessAssignment has three required parents: JobToWorkflowAssignment,
            // ProcessStatus (through JobProcessStatusID) and ProcessToWorkflowAssignment. Its own
            // key is in turn the parent of both process columns of
            // ConcreteProcessToProcessAssignment. Every column here is required, so a row needs
            // all three parent IDs and both dates before it can be added.
            DataTable dataTable63 = ds.Tables.Add("ConcreteJobToProcessAssignment");
            // This key column's name ends with a trailing space, and every lookup of it, in this
            // table and in the relations below, must include that space exactly. A lookup without
            // the space returns null.
            dataTable63.Columns.Add("ConcreteJobToProcessAssignmentID ", typeof(int));
            dataTable63.Columns["ConcreteJobToProcessAssignmentID "].AllowDBNull = false;
            dataTable63.Columns["ConcreteJobToProcessAssignmentID "].ReadOnly = true;
            dataTable63.Columns.Add("JobToWorkflowAssignmentID", typeof(int));
            dataTable63.Columns["JobToWorkflowAssignmentID"].AllowDBNull = false;
            dataTable63.Columns["JobToWorkflowAssignmentID"].ReadOnly = false;
            // JobProcessStatusID is checked against ProcessStatus.ProcessStatusID. A relation
            // matches the column objects it is given, so the differing names do not matter.
            dataTable63.Columns.Add("JobProcessStatusID", typeof(int));
            dataTable63.Columns["JobProcessStatusID"].AllowDBNull = false;
            dataTable63.Columns["JobProcessStatusID"].ReadOnly = false;
            dataTable63.Columns.Add("ProcessToWorkflowAssignmentID", typeof(int));
            dataTable63.Columns["ProcessToWorkflowAssignmentID"].AllowDBNull = false;
            dataTable63.Columns["ProcessToWorkflowAssignmentID"].ReadOnly = false;
            // Both dates are required. Nothing in the schema checks that JobProcessEndDate falls
            // on or after JobProcessStartDate, so an end before the start is stored as given.
            dataTable63.Columns.Add("JobProcessStartDate", typeof(DateTime));
            dataTable63.Columns["JobProcessStartDate"].AllowDBNull = false;
            dataTable63.Columns["JobProcessStartDate"].ReadOnly = false;
            dataTable63.Columns.Add("JobProcessEndDate", typeof(DateTime));
            dataTable63.Columns["JobProcessEndDate"].AllowDBNull = false;
            dataTable63.Columns["JobProcessEndDate"].ReadOnly = false;
            DataTable dataTable70 = dataTable63;
            dataTable70.PrimaryKey = new DataColumn[] {
                    dataTable63.Columns["ConcreteJobToProcessAssignmentID "]};
            dataTable63.PrimaryKey[0].AutoIncrement = true;
            dataTable63.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable63.PrimaryKey[0].AutoIncrementStep = -1L;
            // Each ConcreteProcessToProcessAssignment row pairs two ConcreteJobToProcessAssignment
            // keys, and both are required. The generated key is the only unique column, so nothing
            // stops a row from naming the same assignment on both sides or from repeating another
            // row's pair.
            DataTable dataTable71 = ds.Tables.Add("ConcreteProcessToProcessAssignment");
            dataTable71.Columns.Add("ConcreteProcessToProcessAssignmentID", typeof(int));
            dataTable71.Columns["ConcreteProcessToProcessAssignmentID"].AllowDBNull = false;
            dataTable71.Columns["ConcreteProcessToProcessAssignmentID"].ReadOnly = true;
            dataTable71.Columns.Add("PredecessorProcessID", typeof(int));
            dataTable71.Columns["PredecessorProcessID"].AllowDBNull = false;
            dataTable71.Columns["PredecessorProcessID"].ReadOnly = false;
            dataTable71.Columns.Add("SuccessorProcessID", typeof(int));
            dataTable71.Columns["SuccessorProcessID"].AllowDBNull = false;
            dataTable71.Columns["SuccessorProcessID"].ReadOnly = false;
            DataTable dataTable76 = dataTable71;
            dataTable76.PrimaryKey = new DataColumn[] {
                    dataTable71.Columns["ConcreteProcessToProcessAssignmentID"]};
            dataTable71.PrimaryKey[0].AutoIncrement = true;
            dataTable71.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable71.PrimaryKey[0].AutoIncrementStep = -1L;
            // ConfigValidation is not linked to any other table: no relation refers to it or
            // starts from it. SYREVANKey and DisplayName are required, ValueRange and Validator
            // are optional, and none of the text columns is unique.
            DataTable dataTable77 = ds.Tables.Add("ConfigValidation");
            dataTable77.Columns.Add("ID", typeof(int));
            dataTable77.Columns["ID"].AllowDBNull = false;
            dataTable77.Columns["ID"].ReadOnly = true;
            // SYREVANKey is limited to 256 characters. Because the DataSet compares strings
            // without regard to case, a Select filter on this column matches the same text in any
            // case.
            dataTable77.Columns.Add("SYREVANKey", typeof(string));
            dataTable77.Columns["SYREVANKey"].AllowDBNull = false;
            dataTable77.Columns["SYREVANKey"].ReadOnly = false;
            dataTable77.Columns["SYREVANKey"].MaxLength = 256;
            dataTable77.Columns.Add("DisplayName", typeof(string));
            dataTable77.Columns["DisplayName"].AllowDBNull = false;
            dataTable77.Columns["DisplayName"].ReadOnly = false;
            dataTable77.Columns["DisplayName"].MaxLength = 128;
            dataTable77.Columns.Add("ValueRange", typeof(string));
            dataTable77.Columns["ValueRange"].AllowDBNull = true;
            dataTable77.Columns["ValueRange"].ReadOnly = false;
            dataTable77.Columns["ValueRange"].MaxLength = 40;
            dataTable77.Columns.Add("Validator", typeof(string));
            dataTable77.Columns["Validator"].AllowDBNull = true;
            dataTable77.Columns["Validator"].ReadOnly = false;
            dataTable77.Columns["Validator"].MaxLength = 128;
            DataTable dataTable86 = dataTable77;
            dataTable86.PrimaryKey = new DataColumn[] {
                    dataTable77.Columns["ID"]};
            dataTable77.PrimaryKey[0].AutoIncrement = true;
            dataTable77.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable77.PrimaryKey[0].AutoIncrementStep = -1L;
            // ContactInformation is a child of User through UserIDContactInformation. UserID is
            // not unique here, so one user may have several contact rows. A user with any contact
            // row cannot be deleted until those rows are removed.
            DataTable dataTable87 = ds.Tables.Add("ContactInformation");
            dataTable87.Columns.Add("ContactInformationID", typeof(int));
            dataTable87.Columns["ContactInformationID"].AllowDBNull = false;
            dataTable87.Columns["ContactInformationID"].ReadOnly = true;
            dataTable87.Columns.Add("UserID", typeof(int));
            dataTable87.Columns["UserID"].AllowDBNull = false;
            dataTable87.Columns["UserID"].ReadOnly = false;
            dataTable87.Columns.Add("Phone", typeof(string));
            dataTable87.Columns["Phone"].AllowDBNull = true;
            dataTable87.Columns["Phone"].ReadOnly = false;
            dataTable87.Columns["Phone"].MaxLength = 20;
            // The contact fields are subject only to null and length rules. The schema does not
            // check the format of phone numbers, email addresses or postal codes.
            dataTable87.Columns.Add("EmailAddress", typeof(string));
            dataTable87.Columns["EmailAddress"].AllowDBNull = true;
            dataTable87.Columns["EmailAddress"].ReadOnly = false;
            dataTable87.Columns["EmailAddress"].MaxLength = 255;
            dataTable87.Columns.Add("PhoneExtention", typeof(string));
            dataTable87.Columns["PhoneExtention"].AllowDBNull = true;
            dataTable87.Columns["PhoneExtention"].ReadOnly = false;
            dataTable87.Columns["PhoneExtention"].MaxLength = 20;
            dataTable87.Columns.Add("Address1", typeof(string));
            dataTable87.Columns["Address1"].AllowDBNull = true;
            dataTable87.Columns["Address1"].ReadOnly = false;
            dataTable87.Columns["Address1"].MaxLength = 255;
            dataTable87.Columns.Add("Address2", typeof(string));
            dataTable87.Columns["Address2"].AllowDBNull = true;
            dataTable87.Columns["Address2"].ReadOnly = false;
            dataTable87.Columns["Address2"].MaxLength = 255;
            dataTable87.Columns.Add("City", typeof(string));
            dataTable87.Columns["City"].AllowDBNull = true;
            dataTable87.Columns["City"].ReadOnly = false;
            dataTable87.Columns["City"].MaxLength = 100;
            dataTable87.Columns.Add("State", typeof(string));
            dataTable87.Columns["State"].AllowDBNull = true;
            dataTable87.Columns["State"].ReadOnly = false;
            dataTable87.Columns["State"].MaxLength = 20;
            dataTable87.Columns.Add("ZipCode", typeof(string));
            dataTable87.Columns["ZipCode"].AllowDBNull = true;
            dataTable87.Columns["ZipCode"].ReadOnly = false;
            dataTable87.Columns["ZipCode"].MaxLength = 20;
            dataTable87.Columns.Add("Country", typeof(string));
            dataTable87.Columns["Country"].AllowDBNull = true;
            dataTable87.Columns["Country"].ReadOnly = false;
            dataTable87.Columns["Country"].MaxLength = 100;
            DataTable dataTable100 = dataTable87;
            dataTable100.PrimaryKey = new DataColumn[] {
                    dataTable87.Columns["ContactInformationID"]};
            dataTable87.PrimaryKey[0].AutoIncrement = true;
            dataTable87.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable87.PrimaryKey[0].AutoIncrementStep = -1L;
            // CutOperation is a child of MaterialListDetail only. That relation cascades deletes,
            // so a CutOperation row can disappear when its detail row is deleted, or when the
            // MaterialList above that detail is deleted.
            DataTable dataTable101 = ds.Tables.Add("CutOperation");
            // Unlike most tables, CutOperationID has no auto-increment and is not read-only. The
            // caller must supply a non-null, unique value before the row is added, or the add
            // throws.
            dataTable101.Columns.Add("CutOperationID", typeof(int));
            dataTable101.Columns["CutOperationID"].AllowDBNull = false;
            dataTable101.Columns["CutOperationID"].ReadOnly = false;
            // The root ID is required. More than one CutOperation row can carry the same root
            // value, because only CutOperationID is unique.
            dataTable101.Columns.Add("CutOperationRootID", typeof(int));
            dataTable101.Columns["CutOperationRootID"].AllowDBNull = false;
            dataTable101.Columns["CutOperationRootID"].ReadOnly = false;
            // CutType here is free text of up to 20 characters, the same limit as CutType.CutType.
            // No relation links the two columns, so any text within the limit is accepted.
            dataTable101.Columns.Add("CutType", typeof(string));
            dataTable101.Columns["CutType"].AllowDBNull = true;
            dataTable101.Columns["CutType"].ReadOnly = false;
            dataTable101.Columns["CutType"].MaxLength = 20;
            // X, Y, Angle, Bevel, Diameter, Length and Width are optional decimals with no unit or
            // range rule. A negative angle or a zero length is stored as given.
            dataTable101.Columns.Add("X", typeof(decimal));
            dataTable101.Columns["X"].AllowDBNull = true;
            dataTable101.Columns["X"].ReadOnly = false;
            dataTable101.Columns.Add("Y", typeof(decimal));
            dataTable101.Columns["Y"].AllowDBNull = true;
            dataTable101.Columns["Y"].ReadOnly = false;
            dataTable101.Columns.Add("Angle", typeof(decimal));
            dataTable101.Columns["Angle"].AllowDBNull = true;
            dataTable101.Columns["Angle"].ReadOnly = false;
            dataTable101.Columns.Add("Bevel", typeof(decimal));
            dataTable101.Columns["Bevel"].AllowDBNull = true;
            dataTable101.Columns["Bevel"].ReadOnly = false;
            dataTable101.Columns.Add("Diameter", typeof(decimal));
            dataTable101.Columns["Diameter"].AllowDBNull = true;
            dataTable101.Columns["Diameter"].ReadOnly = false;
            dataTable101.Columns.Add("Length", typeof(decimal));
            dataTable101.Columns["Length"].AllowDBNull = true;
            dataTable101.Columns["Length"].ReadOnly = false;
            dataTable101.Columns.Add("Width", typeof(decimal));
            dataTable101.Columns["Width"].AllowDBNull = true;
            dataTable101.Columns["Width"].ReadOnly = false;
            dataTable101.Columns.Add("MaterialListDetailID", typeof(int));
            // Null is allowed here, so a cut operation may have no MaterialListDetail parent. Null
            // values are skipped by the foreign-key check defined further down.
            dataTable101.Columns["MaterialListDetailID"].AllowDBNull = true;
            dataTable101.Columns["MaterialListDetailID"].ReadOnly = false;
            // State is required and limited to 40 characters, the same length as State.State. It
            // is not checked against the State table.
            dataTable101.Columns.Add("State", typeof(string));
            dataTable101.Columns["State"].AllowDBNull = false;
            dataTable101.Columns["State"].ReadOnly = false;
            dataTable101.Columns["State"].MaxLength = 40;
            // LastMaintDate, IsDelete and Version are all required. A row cannot be added until
            // all three are set, because none of them has a default.
            dataTable101.Columns.Add("LastMaintDate", typeof(DateTime));
            dataTable101.Columns["LastMaintDate"].AllowDBNull = false;
            dataTable101.Columns["LastMaintDate"].ReadOnly = false;
            // IsDelete is a plain column that rows carry. Deleting a row from the DataTable is a
            // separate action, and setting this flag does not remove the row.
            dataTable101.Columns.Add("IsDelete", typeof(bool));
            dataTable101.Columns["IsDelete"].AllowDBNull = false;
            dataTable101.Columns["IsDelete"].ReadOnly = false;
            // Version is an ordinary required int. The DataSet does not change it when a row is
            // edited, so any counting or comparing of versions is left to the code that writes
            // rows.
            dataTable101.Columns.Add("Version", typeof(int));
            dataTable101.Columns["Version"].AllowDBNull = false;
            dataTable101.Columns["Version"].ReadOnly = false;
            DataTable dataTable119 = dataTable101;
            // The primary key is set without auto-increment, so new rows get no generated value.
            dataTable119.PrimaryKey = new DataColumn[] {
                    dataTable101.Columns["CutOperationID"]};
            // CutOperationSeq and the other ...Seq tables share one shape: a negative
            // auto-increment "sequence" key and a DummyName column of up to 4 characters. No
            // relation in this schema uses them.
            DataTable dataTable120 = ds.Tables.Add("CutOperationSeq");
            // Every ...Seq table except SessionSeq shares its name prefix with a table in this
            // schema whose key has no auto-increment; here that table is CutOperation.
            dataTable120.Columns.Add("sequence", typeof(int));
            dataTable120.Columns["sequence"].AllowDBNull = false;
            dataTable120.Columns["sequence"].ReadOnly = true;
            dataTable120.Columns.Add("DummyName", typeof(string));
            dataTable120.Columns["DummyName"].AllowDBNull = true;
            dataTable120.Columns["DummyName"].ReadOnly = false;
            // The 4-character limit means any longer DummyName value throws on assignment.
            dataTable120.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable123 = dataTable120;
            dataTable123.PrimaryKey = new DataColumn[] {
                    dataTable120.Columns["sequence"]};
            dataTable120.PrimaryKey[0].AutoIncrement = true;
            dataTable120.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable120.PrimaryKey[0].AutoIncrementStep = -1L;
            // CutPattern is a child of TJProductItem and the parent of CutPiece. Both relations
            // refuse to delete a parent that still has children. A product item that has patterns,
            // or a pattern that has pieces, must be emptied of those children before it can be
            // deleted.
            DataTable dataTable124 = ds.Tables.Add("CutPattern");
            dataTable124.Columns.Add("CutPatternID", typeof(int));
            dataTable124.Columns["CutPatternID"].AllowDBNull = false;
            dataTable124.Columns["CutPatternID"].ReadOnly = true;
            // The four flags IsOptimized, HasElrotix, IsDecorated and CanAddCutPiece are required
            // and have no default. Each must be set to true or false explicitly; a flag left as
            // DBNull makes the add throw a NoNullAllowedException.
            dataTable124.Columns.Add("IsOptimized", typeof(bool));
            dataTable124.Columns["IsOptimized"].AllowDBNull = false;
            dataTable124.Columns["IsOptimized"].ReadOnly = false;
            dataTable124.Columns.Add("HasElrotix", typeof(bool));
            dataTable124.Columns["HasElrotix"].AllowDBNull = false;
            dataTable124.Columns["HasElrotix"].ReadOnly = false;
            dataTable124.Columns.Add("IsDecorated", typeof(bool));
            dataTable124.Columns["IsDecorated"].AllowDBNull = false;
            dataTable124.Columns["IsDecorated"].ReadOnly = false;
            dataTable124.Columns.Add("CanAddCutPiece", typeof(bool));
            dataTable124.Columns["CanAddCutPiece"].AllowDBNull = false;
            dataTable124.Columns["CanAddCutPiece"].ReadOnly = false;
            // ComboLength, WasteLength, TotalKerf and InitialOffCut are optional decimals, stored
            // exactly as given. The schema does not compute them from one another or from the
            // CutPiece rows of the pattern.
            dataTable124.Columns.Add("ComboLength", typeof(decimal));
            dataTable124.Columns["ComboLength"].AllowDBNull = true;
            dataTable124.Columns["ComboLength"].ReadOnly = false;
            dataTable124.Columns.Add("WasteLength", typeof(decimal));
            dataTable124.Columns["WasteLength"].AllowDBNull = true;
            dataTable124.Columns["WasteLength"].ReadOnly = false;
            dataTable124.Columns.Add("TotalKerf", typeof(decimal));
            dataTable124.Columns["TotalKerf"].AllowDBNull = true;
            dataTable124.Columns["TotalKerf"].ReadOnly = false;
            dataTable124.Columns.Add("InitialOffCut", typeof(decimal));
            dataTable124.Columns["InitialOffCut"].AllowDBNull = true;
            dataTable124.Columns["InitialOffCut"].ReadOnly = false;
            // ProductItemID is required and points to TJProductItem through the
            // ProductItemIDCutPattern relation. Its key comes from TJProductItem, not from
            // NonTJProductItem.
            dataTable124.Columns.Add("ProductItemID", typeof(int));
            dataTable124.Columns["ProductItemID"].AllowDBNull = false;
            dataTable124.Columns["ProductItemID"].ReadOnly = false;
            // Score, like InfeedSequence below, is optional and has no range or uniqueness rule,
            // so several patterns may carry the same score.
            dataTable124.Columns.Add("Score", typeof(decimal));
            dataTable124.Columns["Score"].AllowDBNull = true;
            dataTable124.Columns["Score"].ReadOnly = false;
            dataTable124.Columns.Add("BlockingPanelNumber", typeof(int));
            // BlockingPanelNumber, StackCount and StackID are required integers with no default.
            // Each must be set before the row is added.
            dataTable124.Columns["BlockingPanelNumber"].AllowDBNull = false;
            dataTable124.Columns["BlockingPanelNumber"].ReadOnly = false;
            dataTable124.Columns.Add("StackCount", typeof(int));
            dataTable124.Columns["StackCount"].AllowDBNull = false;
            dataTable124.Columns["StackCount"].ReadOnly = false;
            dataTable124.Columns.Add("StackID", typeof(int));
            dataTable124.Columns["StackID"].AllowDBNull = false;
            dataTable124.Columns["StackID"].ReadOnly = false;
            dataTable124.Columns.Add("InfeedSequence", typeof(int));
            dataTable124.Columns["InfeedSequence"].AllowDBNull = true;
            dataTable124.Columns["InfeedSequence"].ReadOnly = false;
            DataTable dataTable145 = dataTable124;
            dataTable145.PrimaryKey = new DataColumn[] {
                    dataTable124.Columns["CutPatternID"]};
            dataTable124.PrimaryKey[0].AutoIncrement = true;
            dataTable124.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable124.PrimaryKey[0].AutoIncrementStep = -1L;
            // CutPiece has two required parents, CutPattern and MaterialListDetail, so a piece can
            // be added only after both exist. Neither relation cascades deletes. The detail's key
            // also cannot change while any piece names it, because that relation's UpdateRule is
            // None.
            DataTable dataTable146 = ds.Tables.Add("CutPiece");
            dataTable146.Columns.Add("CutPieceID", typeof(int));
            dataTable146.Columns["CutPieceID"].AllowDBNull = false;
            dataTable146.Columns["CutPieceID"].ReadOnly = true;
            dataTable146.Columns.Add("CutPatternID", typeof(int));
            dataTable146.Columns["CutPatternID"].AllowDBNull = false;
            dataTable146.Columns["CutPatternID"].ReadOnly = false;
            dataTable146.Columns.Add("MaterialListDetailID", typeof(int));
            dataTable146.Columns["MaterialListDetailID"].AllowDBNull = false;
            dataTable146.Columns["MaterialListDetailID"].ReadOnly = false;
            // CutSequence is optional and not unique. Two pieces of the same pattern may share a
            // sequence number, or have none at all.
            dataTable146.Columns.Add("CutSequence", typeof(int));
            dataTable146.Columns["CutSequence"].AllowDBNull = true;
            dataTable146.Columns["CutSequence"].ReadOnly = false;
            DataTable dataTable150 = dataTable146;
            dataTable150.PrimaryKey = new DataColumn[] {
                    dataTable146.Columns["CutPieceID"]};
            dataTable146.PrimaryKey[0].AutoIncrement = true;
            dataTable146.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable146.PrimaryKey[0].AutoIncrementStep = -1L;
            // CutType is a value list with optional text and SortOrder. No relation refers to it,
            // so CutOperation.CutType is not checked against its rows.
            DataTable dataTable151 = ds.Tables.Add("CutType");
            dataTable151.Columns.Add("CutTypeID", typeof(int));
            dataTable151.Columns["CutTypeID"].AllowDBNull = false;
            dataTable151.Columns["CutTypeID"].ReadOnly = true;
            dataTable151.Columns.Add("CutType", typeof(string));
            dataTable151.Columns["CutType"].AllowDBNull = true;
            dataTable151.Columns["CutType"].ReadOnly = false;
            dataTable151.Columns["CutType"].MaxLength = 20;
            dataTable151.Columns.Add("SortOrder", typeof(int));
            dataTable151.Columns["SortOrder"].AllowDBNull = true;
            dataTable151.Columns["SortOrder"].ReadOnly = false;
            DataTable dataTable154 = dataTable151;
            dataTable154.PrimaryKey = new DataColumn[] {
                    dataTable151.Columns["CutTypeID"]};
            dataTable151.PrimaryKey[0].AutoIncrement = true;
            dataTable151.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable151.PrimaryKey[0].AutoIncrementStep = -1L;
            // DropStaging has two required parents, WorkOrder and TJProduct, and both relations
            // block deleting or re-keying the parent. ProductID here is an int matched against
            // TJProduct.ProductID, unlike the text ProductID of MaterialListDetail.
            DataTable dataTable155 = ds.Tables.Add("DropStaging");
            dataTable155.Columns.Add("DropItemID", typeof(int));
            dataTable155.Columns["DropItemID"].AllowDBNull = false;
            dataTable155.Columns["DropItemID"].ReadOnly = true;
            dataTable155.Columns.Add("WorkOrderID", typeof(int));
            dataTable155.Columns["WorkOrderID"].AllowDBNull = false;
            dataTable155.Columns["WorkOrderID"].ReadOnly = false;
            dataTable155.Columns.Add("ProductID", typeof(int));
            dataTable155.Columns["ProductID"].AllowDBNull = false;
            dataTable155.Columns["ProductID"].ReadOnly = false;
            dataTable155.Columns.Add("ProductDescription", typeof(string));
            dataTable155.Columns["ProductDescription"].AllowDBNull = true;
            dataTable155.Columns["ProductDescription"].ReadOnly = false;
            dataTable155.Columns["ProductDescription"].MaxLength = 128;
            // DecimalLength and Quantity are optional, so a staging row may record a product with
            // neither a length nor a count.
            dataTable155.Columns.Add("DecimalLength", typeof(decimal));
            dataTable155.Columns["DecimalLength"].AllowDBNull = true;
            dataTable155.Columns["DecimalLength"].ReadOnly = false;
            dataTable155.Columns.Add("Quantity", typeof(int));
            dataTable155.Columns["Quantity"].AllowDBNull = true;
            dataTable155.Columns["Quantity"].ReadOnly = false;
            DataTable dataTable162 = dataTable155;
            dataTable162.PrimaryKey = new DataColumn[] {
                    dataTable155.Columns["DropItemID"]};
            dataTable155.PrimaryKey[0].AutoIncrement = true;
            dataTable155.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable155.PrimaryKey[0].AutoIncrementStep = -1L;
            // GainReportXref is not linked to any other table by a relation. Even TJProductID is
            // text here, and it is not checked against TJProduct, whose ProductID is an int.
            DataTable dataTable163 = ds.Tables.Add("GainReportXref");
            dataTable163.Columns.Add("ID", typeof(int));
            dataTable163.Columns["ID"].AllowDBNull = false;
            dataTable163.Columns["ID"].ReadOnly = true;
            dataTable163.Columns.Add("SKU", typeof(string));
            dataTable163.Columns["SKU"].AllowDBNull = true;
            dataTable163.Columns["SKU"].ReadOnly = false;
            dataTable163.Columns["SKU"].MaxLength = 50;
            dataTable163.Columns.Add("TJProductID", typeof(string));
            dataTable163.Columns["TJProductID"].AllowDBNull = true;
            dataTable163.Columns["TJProductID"].ReadOnly = false;
            dataTable163.Columns["TJProductID"].MaxLength = 50;
            dataTable163.Columns.Add("Description", typeof(string));
            dataTable163.Columns["Description"].AllowDBNull = true;
            dataTable163.Columns["Description"].ReadOnly = false;
            // Description allows 1000 characters, well over the 128 allowed for
            // DropStaging.ProductDescription. Text copied from here into that column can therefore
            // be rejected.
            dataTable163.Columns["Description"].MaxLength = 1000;
            dataTable163.Columns.Add("Length", typeof(string));
            dataTable163.Columns["Length"].AllowDBNull = true;
            dataTable163.Columns["Length"].ReadOnly = false;
            // A Length of type string with up to 510 characters is separate from the decimal
            // lengths in other tables. Numeric comparisons against those need an explicit
            // conversion.
            dataTable163.Columns["Length"].MaxLength = 510;
            DataTable dataTable170 = dataTable163;
            dataTable170.PrimaryKey = new DataColumn[] {
                    dataTable163.Columns["ID"]};
            dataTable163.PrimaryKey[0].AutoIncrement = true;
            dataTable163.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable163.PrimaryKey[0].AutoIncrementStep = -1L;
            // InventoryStaging is a child of ProductionRun only. WorkOrderName is a copied text
            // value, not a reference, so no matching WorkOrder row has to exist.
            DataTable dataTable171 = ds.Tables.Add("InventoryStaging");
            dataTable171.Columns.Add("InventoryStagingID", typeof(int));
            dataTable171.Columns["InventoryStagingID"].AllowDBNull = false;
            dataTable171.Columns["InventoryStagingID"].ReadOnly = true;
            dataTable171.Columns.Add("DecimalLength", typeof(decimal));
            dataTable171.Columns["DecimalLength"].AllowDBNull = true;
            dataTable171.Columns["DecimalLength"].ReadOnly = false;
            dataTable171.Columns.Add("Quantity", typeof(int));
            dataTable171.Columns["Quantity"].AllowDBNull = true;
            dataTable171.Columns["Quantity"].ReadOnly = false;
            // SourceLocation and DestLocation are free text of up to 128 characters. Neither is
            // checked against Location or JobLocation.
            dataTable171.Columns.Add("SourceLocation", typeof(string));
            dataTable171.Columns["SourceLocation"].AllowDBNull = true;
            dataTable171.Columns["SourceLocation"].ReadOnly = false;
            dataTable171.Columns["SourceLocation"].MaxLength = 128;
            dataTable171.Columns.Add("DestLocation", typeof(string));
            dataTable171.Columns["DestLocation"].AllowDBNull = true;
            dataTable171.Columns["DestLocation"].ReadOnly = false;
            dataTable171.Columns["DestLocation"].MaxLength = 128;
            dataTable171.Columns.Add("ProductionRunID", typeof(int));
            // ProductionRunID is required and must match an existing ProductionRun row, or the add
            // throws a foreign-key error.
            dataTable171.Columns["ProductionRunID"].AllowDBNull = false;
            dataTable171.Columns["ProductionRunID"].ReadOnly = false;
            dataTable171.Columns.Add("WorkOrderName", typeof(string));
            // WorkOrderName is required here, although it is nullable in WorkOrder itself. Staging
            // rows must always carry a name.
            dataTable171.Columns["WorkOrderName"].AllowDBNull = false;
            dataTable171.Columns["WorkOrderName"].ReadOnly = false;
            dataTable171.Columns["WorkOrderName"].MaxLength = 128;
            // UOM is free text with the same 50-character limit as UnitOfMeasure.UnitOfMeasureID.
            // No relation checks it against that table.
            dataTable171.Columns.Add("UOM", typeof(string));
            dataTable171.Columns["UOM"].AllowDBNull = true;
            dataTable171.Columns["UOM"].ReadOnly = false;
            dataTable171.Columns["UOM"].MaxLength = 50;
            DataTable dataTable182 = dataTable171;
            dataTable182.PrimaryKey = new DataColumn[] {
                    dataTable171.Columns["InventoryStagingID"]};
            dataTable171.PrimaryKey[0].AutoIncrement = true;
            dataTable171.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable171.PrimaryKey[0].AutoIncrementStep = -1L;
            // JobLocation is the parent of WorkflowJobGroupToJobLocationAssignment. A location
            // named by an assignment row cannot be deleted. JobLocationName is required but not
            // unique.
            DataTable dataTable183 = ds.Tables.Add("JobLocation");
            dataTable183.Columns.Add("JobLocationID", typeof(int));
            dataTable183.Columns["JobLocationID"].AllowDBNull = false;
            dataTable183.Columns["JobLocationID"].ReadOnly = true;
            dataTable183.Columns.Add("JobLocationName", typeof(string));
            dataTable183.Columns["JobLocationName"].AllowDBNull = false;
            dataTable183.Columns["JobLocationName"].ReadOnly = false;
            dataTable183.Columns["JobLocationName"].MaxLength = 128;
            DataTable dataTable186 = dataTable183;
            dataTable186.PrimaryKey = new DataColumn[] {
                    dataTable183.Columns["JobLocationID"]};
            dataTable183.PrimaryKey[0].AutoIncrement = true;
            dataTable183.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable183.PrimaryKey[0].AutoIncrementStep = -1L;
            // JobToWorkflowAssignment is a child of three tables: MaterialList through JobID,
            // WorkflowJobGroupToWorkflowJobTypeAssignment, and optionally
            // WorkflowJobGroupToJobLocationAssignment. It is also the parent of
            // ConcreteJobToProcessAssignment, which blocks deleting an assignment that still has
            // concrete rows.
            DataTable dataTable187 = ds.Tables.Add("JobToWorkflowAssignment");
            dataTable187.Columns.Add("JobToWorkflowAssignmentID", typeof(int));
            dataTable187.Columns["JobToWorkflowAssignmentID"].AllowDBNull = false;
            dataTable187.Columns["JobToWorkflowAssignmentID"].ReadOnly = true;
            // JobID is a reference to MaterialList.MaterialListID through the
            // JobIDJobToWorkflowAssignment relation, despite its name.
            dataTable187.Columns.Add("JobID", typeof(int));
            dataTable187.Columns["JobID"].AllowDBNull = false;
            dataTable187.Columns["JobID"].ReadOnly = false;
            // This ID is required, so every job-to-workflow assignment must name an existing
            // group-to-job-type assignment before it is added.
            dataTable187.Columns.Add("WorkflowJobGroupToWorkflowJobTypeAssignmentID", typeof(int));
            dataTable187.Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"].AllowDBNull = false;
            dataTable187.Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"].ReadOnly = false;
            dataTable187.Columns.Add("WorkflowJobGroupToJobLocationAssignmentID", typeof(int));
            // This is the only nullable reference in the table. A null job location assignment
            // passes the foreign-key check.
            dataTable187.Columns["WorkflowJobGroupToJobLocationAssignmentID"].AllowDBNull = true;
            dataTable187.Columns["WorkflowJobGroupToJobLocationAssignmentID"].ReadOnly = false;
            DataTable dataTable192 = dataTable187;
            dataTable192.PrimaryKey = new DataColumn[] {
                    dataTable187.Columns["JobToWorkflowAssignmentID"]};
            dataTable187.PrimaryKey[0].AutoIncrement = true;
            dataTable187.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable187.PrimaryKey[0].AutoIncrementStep = -1L;
            // Location is not linked to any other table. The table and its only text column are
            // both named Location. The Location text columns of NonTJProductItem and TJProductItem
            // are not checked against it.
            DataTable dataTable193 = ds.Tables.Add("Location");
            dataTable193.Columns.Add("LocationID", typeof(int));
            dataTable193.Columns["LocationID"].AllowDBNull = false;
            dataTable193.Columns["LocationID"].ReadOnly = true;
            dataTable193.Columns.Add("Location", typeof(string));
            dataTable193.Columns["Location"].AllowDBNull = false;
            dataTable193.Columns["Location"].ReadOnly = false;
            dataTable193.Columns["Location"].MaxLength = 50;
            DataTable dataTable196 = dataTable193;
            dataTable196.PrimaryKey = new DataColumn[] {
                    dataTable193.Columns["LocationID"]};
            dataTable193.PrimaryKey[0].AutoIncrement = true;
            dataTable193.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable193.PrimaryKey[0].AutoIncrementStep = -1L;
            // Lock is a child of User through UserIDLock, so a user who still holds Lock rows
            // cannot be deleted until those rows are removed. The schema has no expiry rule:
            // LockAcquiredTime is stored, and the DataSet never acts on it.
            DataTable dataTable197 = ds.Tables.Add("Lock");
            dataTable197.Columns.Add("LockID", typeof(int));
            dataTable197.Columns["LockID"].AllowDBNull = false;
            dataTable197.Columns["LockID"].ReadOnly = true;
            dataTable197.Columns.Add("ResourceName", typeof(string));
            // ResourceName and LockItemID are both required. Nothing in the schema makes the pair
            // unique, so two Lock rows may name the same resource and item.
            dataTable197.Columns["ResourceName"].AllowDBNull = false;
            dataTable197.Columns["ResourceName"].ReadOnly = false;
            dataTable197.Columns["ResourceName"].MaxLength = 40;
            dataTable197.Columns.Add("LockItemID", typeof(int));
            dataTable197.Columns["LockItemID"].AllowDBNull = false;
            dataTable197.Columns["LockItemID"].ReadOnly = false;
            dataTable197.Columns.Add("UserID", typeof(int));
            dataTable197.Columns["UserID"].AllowDBNull = false;
            dataTable197.Columns["UserID"].ReadOnly = false;
            dataTable197.Columns.Add("LockAcquiredTime", typeof(DateTime));
            dataTable197.Columns["LockAcquiredTime"].AllowDBNull = false;
            dataTable197.Columns["LockAcquiredTime"].ReadOnly = false;
            dataTable197.Columns.Add("ProductionRunID", typeof(int));
            // ProductionRunID is nullable in Lock and has no relation to ProductionRun, so any
            // value, including one with no matching run, is accepted.
            dataTable197.Columns["ProductionRunID"].AllowDBNull = true;
            dataTable197.Columns["ProductionRunID"].ReadOnly = false;
            // SessionID is required text of up to 40 characters. It is not checked against
            // SessionSeq or any other table.
            dataTable197.Columns.Add("SessionID", typeof(string));
            dataTable197.Columns["SessionID"].AllowDBNull = false;
            dataTable197.Columns["SessionID"].ReadOnly = false;
            dataTable197.Columns["SessionID"].MaxLength = 40;
            dataTable197.Columns.Add("Hostname", typeof(string));
            dataTable197.Columns["Hostname"].AllowDBNull = true;
            dataTable197.Columns["Hostname"].ReadOnly = false;
            dataTable197.Columns["Hostname"].MaxLength = 40;
            DataTable dataTable208 = dataTable197;
            dataTable208.PrimaryKey = new DataColumn[] {
                    dataTable197.Columns["LockID"]};
            dataTable197.PrimaryKey[0].AutoIncrement = true;
            dataTable197.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable197.PrimaryKey[0].AutoIncrementStep = -1L;
            // MarkOperation has the same bookkeeping columns as CutOperation: a required root ID,
            // State, LastMaintDate, IsDelete and Version, none of which has a default. A row added
            // without any one of them throws. Its only relation is to MaterialListDetail, which
            // cascades deletes.
            DataTable dataTable209 = ds.Tables.Add("MarkOperation");
            dataTable209.Columns.Add("MarkOperationID", typeof(int));
            dataTable209.Columns["MarkOperationID"].AllowDBNull = false;
            // As with CutOperation, MarkOperationID is caller-assigned. It has no auto-increment
            // and is not read-only.
            dataTable209.Columns["MarkOperationID"].ReadOnly = false;
            dataTable209.Columns.Add("MarkOperationRootID", typeof(int));
            dataTable209.Columns["MarkOperationRootID"].AllowDBNull = false;
            dataTable209.Columns["MarkOperationRootID"].ReadOnly = false;
            dataTable209.Columns.Add("MarkType", typeof(string));
            dataTable209.Columns["MarkType"].AllowDBNull = true;
            dataTable209.Columns["MarkType"].ReadOnly = false;
            dataTable209.Columns["MarkType"].MaxLength = 20;
            // Label allows up to 100 characters. It is optional and not unique, so many marks may
            // carry the same label.
            dataTable209.Columns.Add("Label", typeof(string));
            dataTable209.Columns["Label"].AllowDBNull = true;
            dataTable209.Columns["Label"].ReadOnly = false;
            dataTable209.Columns["Label"].MaxLength = 100;
            // X1, X2 and Justification are optional. Nothing checks that X1 is less than X2, and
            // nothing limits Justification to a set of values.
            dataTable209.Columns.Add("X1", typeof(decimal));
            dataTable209.Columns["X1"].AllowDBNull = true;
            dataTable209.Columns["X1"].ReadOnly = false;
            dataTable209.Columns.Add("X2", typeof(decimal));
            dataTable209.Columns["X2"].AllowDBNull = true;
            dataTable209.Columns["X2"].ReadOnly = false;
            dataTable209.Columns.Add("Justification", typeof(int));
            dataTable209.Columns["Justification"].AllowDBNull = true;
            dataTable209.Columns["Justification"].ReadOnly = false;
            dataTable209.Columns.Add("MaterialListDetailID", typeof(int));
            // Null is allowed, so a mark operation may exist without a MaterialListDetail parent.
            dataTable209.Columns["MaterialListDetailID"].AllowDBNull = true;
            dataTable209.Columns["MaterialListDetailID"].ReadOnly = false;
            dataTable209.Columns.Add("State", typeof(string));
            dataTable209.Columns["State"].AllowDBNull = false;
            dataTable209.Columns["State"].ReadOnly = false;
            dataTable209.Columns["State"].MaxLength = 40;
            dataTable209.Columns.Add("LastMaintDate", typeof(DateTime));
            dataTable209.Columns["LastMaintDate"].AllowDBNull = false;
            dataTable209.Columns["LastMaintDate"].ReadOnly = false;
            dataTable209.Columns.Add("IsDelete", typeof(bool));
            dataTable209.Columns["IsDelete"].AllowDBNull = false;
            dataTable209.Columns["IsDelete"].ReadOnly = false;
            dataTable209.Columns.Add("Version", typeof(int));
            dataTable209.Columns["Version"].AllowDBNull = false;
            dataTable209.Columns["Version"].ReadOnly = false;
            DataTable dataTable227 = dataTable209;
            dataTable227.PrimaryKey = new DataColumn[] {
                    dataTable209.Columns["MarkOperationID"]};
            DataTable dataTable228 = ds.Tables.Add("MarkOperationSeq");
            dataTable228.Columns.Add("sequence", typeof(int));
            dataTable228.Columns["sequence"].AllowDBNull = false;
            dataTable228.Columns["sequence"].ReadOnly = true;
            dataTable228.Columns.Add("DummyName", typeof(string));
            dataTable228.Columns["DummyName"].AllowDBNull = true;
            dataTable228.Columns["DummyName"].ReadOnly = false;
            dataTable228.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable231 = dataTable228;
            dataTable231.PrimaryKey = new DataColumn[] {
                    dataTable228.Columns["sequence"]};
            dataTable228.PrimaryKey[0].AutoIncrement = true;
            dataTable228.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable228.PrimaryKey[0].AutoIncrementStep = -1L;
            // MarkType, like CutType, is a value list that no relation refers to.
            // MarkOperation.MarkType has the same 20-character limit but is not checked against
            // it.
            DataTable dataTable232 = ds.Tables.Add("MarkType");
            dataTable232.Columns.Add("MarkTypeID", typeof(int));
            dataTable232.Columns["MarkTypeID"].AllowDBNull = false;
            dataTable232.Columns["MarkTypeID"].ReadOnly = true;
            dataTable232.Columns.Add("MarkType", typeof(string));
            dataTable232.Columns["MarkType"].AllowDBNull = true;
            dataTable232.Columns["MarkType"].ReadOnly = false;
            dataTable232.Columns["MarkType"].MaxLength = 20;
            dataTable232.Columns.Add("SortOrder", typeof(int));
            dataTable232.Columns["SortOrder"].AllowDBNull = true;
            dataTable232.Columns["SortOrder"].ReadOnly = false;
            DataTable dataTable235 = dataTable232;
            dataTable235.PrimaryKey = new DataColumn[] {
                    dataTable232.Columns["MarkTypeID"]};
            dataTable232.PrimaryKey[0].AutoIncrement = true;
            dataTable232.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable232.PrimaryKey[0].AutoIncrementStep = -1L;
            // MaterialList is a child of Site. It is also the parent of MaterialListDetail, with
            // cascading delete, and of JobToWorkflowAssignment.JobID, without it. Only
            // MaterialListID, SiteID, Status and Version are required; every other column may be
            // null.
            DataTable dataTable236 = ds.Tables.Add("MaterialList");
            dataTable236.Columns.Add("MaterialListID", typeof(int));
            dataTable236.Columns["MaterialListID"].AllowDBNull = false;
            // MaterialListID is caller-assigned, with no auto-increment. Its value also serves as
            // the parent for JobToWorkflowAssignment.JobID.
            dataTable236.Columns["MaterialListID"].ReadOnly = false;
            dataTable236.Columns.Add("SiteID", typeof(int));
            // SiteID is required and must match an existing Site row through SiteIDMaterialList.
            dataTable236.Columns["SiteID"].AllowDBNull = false;
            dataTable236.Columns["SiteID"].ReadOnly = false;
            dataTable236.Columns.Add("IDDKey", typeof(string));
            dataTable236.Columns["IDDKey"].AllowDBNull = true;
            dataTable236.Columns["IDDKey"].ReadOnly = false;
            dataTable236.Columns["IDDKey"].MaxLength = 255;
            dataTable236.Columns.Add("AltJobNo", typeof(string));
            dataTable236.Columns["AltJobNo"].AllowDBNull = true;
            dataTable236.Columns["AltJobNo"].ReadOnly = false;
            dataTable236.Columns["AltJobNo"].MaxLength = 128;
            dataTable236.Columns.Add("MaterialListName", typeof(string));
            dataTable236.Columns["MaterialListName"].AllowDBNull = true;
            dataTable236.Columns["MaterialListName"].ReadOnly = false;
            dataTable236.Columns["MaterialListName"].MaxLength = 128;
            dataTable236.Columns.Add("PlanLevel", typeof(string));
            dataTable236.Columns["PlanLevel"].AllowDBNull = true;
            dataTable236.Columns["PlanLevel"].ReadOnly = false;
            dataTable236.Columns["PlanLevel"].MaxLength = 128;
            dataTable236.Columns.Add("DesignPath", typeof(string));
            dataTable236.Columns["DesignPath"].AllowDBNull = true;
            dataTable236.Columns["DesignPath"].ReadOnly = false;
            dataTable236.Columns["DesignPath"].MaxLength = 256;
            dataTable236.Columns.Add("Creator", typeof(string));
            dataTable236.Columns["Creator"].AllowDBNull = true;
            dataTable236.Columns["Creator"].ReadOnly = false;
            dataTable236.Columns["Creator"].MaxLength = 50;
            dataTable236.Columns.Add("CreationDateTime", typeof(DateTime));
            dataTable236.Columns["CreationDateTime"].AllowDBNull = true;
            dataTable236.Columns["CreationDateTime"].ReadOnly = false;
            dataTable236.Columns.Add("ProductionDateTime", typeof(DateTime));
            dataTable236.Columns["ProductionDateTime"].AllowDBNull = true;
            dataTable236.Columns["ProductionDateTime"].ReadOnly = false;
            dataTable236.Columns.Add("DeliveryDateTime", typeof(DateTime));
            dataTable236.Columns["DeliveryDateTime"].AllowDBNull = true;
            dataTable236.Columns["DeliveryDateTime"].ReadOnly = false;
            dataTable236.Columns.Add("State", typeof(string));
            dataTable236.Columns["State"].AllowDBNull = true;
            dataTable236.Columns["State"].ReadOnly = false;
            dataTable236.Columns["State"].MaxLength = 40;
            dataTable236.Columns.Add("Style", typeof(string));
            dataTable236.Columns["Style"].AllowDBNull = true;
            dataTable236.Columns["Style"].ReadOnly = false;
            dataTable236.Columns["Style"].MaxLength = 50;
            // The stock-length and rounding settings are optional. A null
            // RoundBeamsUpToNearestFoot or RoundRimUpToNearestFoot holds DBNull, not false, so
            // casting the field straight to bool throws an InvalidCastException. Check for DBNull
            // first.
            dataTable236.Columns.Add("AmountInches", typeof(decimal));
            dataTable236.Columns["AmountInches"].AllowDBNull = true;
            dataTable236.Columns["AmountInches"].ReadOnly = false;
            dataTable236.Columns.Add("NSBPstockLengthFeet", typeof(decimal));
            dataTable236.Columns["NSBPstockLengthFeet"].AllowDBNull = true;
            dataTable236.Columns["NSBPstockLengthFeet"].ReadOnly = false;
            dataTable236.Columns.Add("RoundBeamsUpToNearestFoot", typeof(bool));
            dataTable236.Columns["RoundBeamsUpToNearestFoot"].AllowDBNull = true;
            dataTable236.Columns["RoundBeamsUpToNearestFoot"].ReadOnly = false;
            dataTable236.Columns.Add("RimStockLengthFeet", typeof(decimal));
            dataTable236.Columns["RimStockLengthFeet"].AllowDBNull = true;
            dataTable236.Columns["RimStockLengthFeet"].ReadOnly = false;
            dataTable236.Columns.Add("RoundRimUpToNearestFoot", typeof(bool));
            dataTable236.Columns["RoundRimUpToNearestFoot"].AllowDBNull = true;
            dataTable236.Columns["RoundRimUpToNearestFoot"].ReadOnly = false;
            dataTable236.Columns.Add("LastMaintUser", typeof(string));
            dataTable236.Columns["LastMaintUser"].AllowDBNull = true;
            dataTable236.Columns["LastMaintUser"].ReadOnly = false;
            dataTable236.Columns["LastMaintUser"].MaxLength = 50;
            dataTable236.Columns.Add("LastMaintDate", typeof(DateTime));
            dataTable236.Columns["LastMaintDate"].AllowDBNull = true;
            dataTable236.Columns["LastMaintDate"].ReadOnly = false;
            dataTable236.Columns.Add("Status", typeof(string));
            // Status is required here, while Project, Site and WorkOrder allow a null Status.
            dataTable236.Columns["Status"].AllowDBNull = false;
            dataTable236.Columns["Status"].ReadOnly = false;
            dataTable236.Columns["Status"].MaxLength = 50;
            dataTable236.Columns.Add("Notes", typeof(string));
            dataTable236.Columns["Notes"].AllowDBNull = true;
            dataTable236.Columns["Notes"].ReadOnly = false;
            // Notes allows 1024 characters, the same limit as Notes in Project and Site, so notes
            // can be copied among these three tables without truncation errors.
            dataTable236.Columns["Notes"].MaxLength = 1024;
            dataTable236.Columns.Add("PlanName", typeof(string));
            dataTable236.Columns["PlanName"].AllowDBNull = true;
            dataTable236.Columns["PlanName"].ReadOnly = false;
            dataTable236.Columns["PlanName"].MaxLength = 50;
            // OutfeedOptimization is text of up to 255 characters, the same length as
            // OutfeedOptimization.OutfeedOptimization. No relation checks it against that table.
            dataTable236.Columns.Add("OutfeedOptimization", typeof(string));
            dataTable236.Columns["OutfeedOptimization"].AllowDBNull = true;
            dataTable236.Columns["OutfeedOptimization"].ReadOnly = false;
            dataTable236.Columns["OutfeedOptimization"].MaxLength = 255;
            dataTable236.Columns.Add("Version", typeof(int));
            dataTable236.Columns["Version"].AllowDBNull = false;
            dataTable236.Columns["Version"].ReadOnly = false;
            DataTable dataTable274 = dataTable236;
            dataTable274.PrimaryKey = new DataColumn[] {
                    dataTable236.Columns["MaterialListID"]};
            // MaterialListDetail requires MaterialListDetailID, MaterialListDetailRootID,
            // MaterialListID, PieceFunction, LastMaintDate, IsDelete and Version; everything else
            // may be null. Its parent is MaterialList. Its key is the parent of four tables:
            // CutOperation and MarkOperation cascade deletes, while CutPiece and
            // BatchedMaterialListDetail block them.
            DataTable dataTable275 = ds.Tables.Add("MaterialListDetail");
            dataTable275.Columns.Add("MaterialListDetailID", typeof(int));
            dataTable275.Columns["MaterialListDetailID"].AllowDBNull = false;
            // MaterialListDetailID is caller-assigned. CutOperation, MarkOperation, CutPiece and
            // BatchedMaterialListDetail all reference it.
            dataTable275.Columns["MaterialListDetailID"].ReadOnly = false;
            // The root ID is a required int with no relation. It is not checked against
            // MaterialListDetailID, so it may repeat across rows or name a detail that is not
            // present.
            dataTable275.Columns.Add("MaterialListDetailRootID", typeof(int));
            dataTable275.Columns["MaterialListDetailRootID"].AllowDBNull = false;
            dataTable275.Columns["MaterialListDetailRootID"].ReadOnly = false;
            dataTable275.Columns.Add("MaterialListID", typeof(int));
            // Through MaterialListIDMaterialListDetail, deleting a MaterialList row cascades to
            // its detail rows, which in turn cascade to their cut and mark operations.
            dataTable275.Columns["MaterialListID"].AllowDBNull = false;
            dataTable275.Columns["MaterialListID"].ReadOnly = false;
            dataTable275.Columns.Add("PlotLabel", typeof(string));
            dataTable275.Columns["PlotLabel"].AllowDBNull = true;
            dataTable275.Columns["PlotLabel"].ReadOnly = false;
            dataTable275.Columns["PlotLabel"].MaxLength = 100;
            // ProductID is a string here, while TJProduct.ProductID is an int. No relation links
            // the two columns.
            dataTable275.Columns.Add("ProductID", typeof(string));
            dataTable275.Columns["ProductID"].AllowDBNull = true;
            dataTable275.Columns["ProductID"].ReadOnly = false;
            dataTable275.Columns["ProductID"].MaxLength = 50;
            dataTable275.Columns.Add("ProductDescription", typeof(string));
            dataTable275.Columns["ProductDescription"].AllowDBNull = true;
            dataTable275.Columns["ProductDescription"].ReadOnly = false;
            dataTable275.Columns["ProductDescription"].MaxLength = 128;
            // IsCuttable and IsBlocking are optional, so each holds true, false or DBNull. Code
            // that reads them as bool has to handle the DBNull case.
            dataTable275.Columns.Add("IsCuttable", typeof(bool));
            dataTable275.Columns["IsCuttable"].AllowDBNull = true;
            dataTable275.Columns["IsCuttable"].ReadOnly = false;
            dataTable275.Columns.Add("IsBlocking", typeof(bool));
            dataTable275.Columns["IsBlocking"].AllowDBNull = true;
            dataTable275.Columns["IsBlocking"].ReadOnly = false;
            dataTable275.Columns.Add("ProductQuantity", typeof(int));
            dataTable275.Columns["ProductQuantity"].AllowDBNull = true;
            dataTable275.Columns["ProductQuantity"].ReadOnly = false;
            // UnitOfMeasurement is free text. Unlike TJProductItem.UnitOfMeasureID, it is not
            // checked against UnitOfMeasure.
            dataTable275.Columns.Add("UnitOfMeasurement", typeof(string));
            dataTable275.Columns["UnitOfMeasurement"].AllowDBNull = true;
            dataTable275.Columns["UnitOfMeasurement"].ReadOnly = false;
            dataTable275.Columns["UnitOfMeasurement"].MaxLength = 50;
            dataTable275.Columns.Add("LengthDescription", typeof(string));
            dataTable275.Columns["LengthDescription"].AllowDBNull = true;
            dataTable275.Columns["LengthDescription"].ReadOnly = false;
            dataTable275.Columns["LengthDescription"].MaxLength = 50;
            dataTable275.Columns.Add("DecimalLength", typeof(decimal));
            dataTable275.Columns["DecimalLength"].AllowDBNull = true;
            dataTable275.Columns["DecimalLength"].ReadOnly = false;
            dataTable275.Columns.Add("PanelNumber", typeof(string));
            dataTable275.Columns["PanelNumber"].AllowDBNull = true;
            dataTable275.Columns["PanelNumber"].ReadOnly = false;
            dataTable275.Columns["PanelNumber"].MaxLength = 50;
            dataTable275.Columns.Add("BundleNumber", typeof(string));
            dataTable275.Columns["BundleNumber"].AllowDBNull = true;
            dataTable275.Columns["BundleNumber"].ReadOnly = false;
            dataTable275.Columns["BundleNumber"].MaxLength = 50;
            // CutOrder is text limited to 10 characters, so sorting by it compares text rather
            // than numbers. For example, "10" sorts before "9".
            dataTable275.Columns.Add("CutOrder", typeof(string));
            dataTable275.Columns["CutOrder"].AllowDBNull = true;
            dataTable275.Columns["CutOrder"].ReadOnly = false;
            dataTable275.Columns["CutOrder"].MaxLength = 10;
            // ArchiCADID is stored as a decimal, so it keeps any fractional part it is given.
            dataTable275.Columns.Add("ArchiCADID", typeof(decimal));
            dataTable275.Columns["ArchiCADID"].AllowDBNull = true;
            dataTable275.Columns["ArchiCADID"].ReadOnly = false;
            // State is optional here, unlike the required State of CutOperation and MarkOperation.
            dataTable275.Columns.Add("State", typeof(string));
            dataTable275.Columns["State"].AllowDBNull = true;
            dataTable275.Columns["State"].ReadOnly = false;
            dataTable275.Columns["State"].MaxLength = 40;
            dataTable275.Columns.Add("OutfeedOptimization", typeof(string));
            dataTable275.Columns["OutfeedOptimization"].AllowDBNull = true;
            dataTable275.Columns["OutfeedOptimization"].ReadOnly = false;
            dataTable275.Columns["OutfeedOptimization"].MaxLength = 255;
            dataTable275.Columns.Add("PieceFunction", typeof(string));
            // PieceFunction is the only required descriptive column in the detail row. It must be
            // set, up to 128 characters, before the add.
            dataTable275.Columns["PieceFunction"].AllowDBNull = false;
            dataTable275.Columns["PieceFunction"].ReadOnly = false;
            dataTable275.Columns["PieceFunction"].MaxLength = 128;
            dataTable275.Columns.Add("LastMaintDate", typeof(DateTime));
            dataTable275.Columns["LastMaintDate"].AllowDBNull = false;
            dataTable275.Columns["LastMaintDate"].ReadOnly = false;
            dataTable275.Columns.Add("IsDelete", typeof(bool));
            dataTable275.Columns["IsDelete"].AllowDBNull = false;
            dataTable275.Columns["IsDelete"].ReadOnly = false;
            dataTable275.Columns.Add("Version", typeof(int));
            dataTable275.Columns["Version"].AllowDBNull = false;
            dataTable275.Columns["Version"].ReadOnly = false;
            DataTable dataTable308 = dataTable275;
            dataTable308.PrimaryKey = new DataColumn[] {
                    dataTable275.Columns["MaterialListDetailID"]};
            // MaterialListDetailReport is not linked to any other table by a relation. Its
            // MaterialListID and MaterialListDetailId are required ints, but no relation checks
            // them. Report rows are therefore not removed by the MaterialList cascade, and they
            // may name rows that no longer exist.
            DataTable dataTable309 = ds.Tables.Add("MaterialListDetailReport");
            dataTable309.Columns.Add("MaterialListDetailReportID", typeof(int));
            dataTable309.Columns["MaterialListDetailReportID"].AllowDBNull = false;
            dataTable309.Columns["MaterialListDetailReportID"].ReadOnly = true;
            dataTable309.Columns.Add("MaterialListID", typeof(int));
            dataTable309.Columns["MaterialListID"].AllowDBNull = false;
            dataTable309.Columns["MaterialListID"].ReadOnly = false;
            // MaterialListDetailId uses a lowercase "d", unlike the other tables. Because
            // column-name lookups try an exact match before any case-insensitive one, use this
            // spelling.
            dataTable309.Columns.Add("MaterialListDetailId", typeof(int));
            dataTable309.Columns["MaterialListDetailId"].AllowDBNull = false;
            dataTable309.Columns["MaterialListDetailId"].ReadOnly = false;
            dataTable309.Columns.Add("PlotLabel", typeof(string));
            dataTable309.Columns["PlotLabel"].AllowDBNull = true;
            dataTable309.Columns["PlotLabel"].ReadOnly = false;
            // PlotLabel allows 200 characters here but only 100 in MaterialListDetail. A label
            // longer than 100 characters cannot be copied back there.
            dataTable309.Columns["PlotLabel"].MaxLength = 200;
            // DecimalLength is a double in this table and a decimal elsewhere. Values copied
            // between them need conversion, and they may lose precision.
            dataTable309.Columns.Add("DecimalLength", typeof(double));
            dataTable309.Columns["DecimalLength"].AllowDBNull = true;
            dataTable309.Columns["DecimalLength"].ReadOnly = false;
            dataTable309.Columns.Add("Quantity", typeof(int));
            dataTable309.Columns["Quantity"].AllowDBNull = true;
            dataTable309.Columns["Quantity"].ReadOnly = false;
            dataTable309.Columns.Add("ProductDescription", typeof(string));
            dataTable309.Columns["ProductDescription"].AllowDBNull = true;
            dataTable309.Columns["ProductDescription"].ReadOnly = false;
            // ProductDescription allows 1000 characters here, against 128 in MaterialListDetail
            // and DropStaging.
            dataTable309.Columns["ProductDescription"].MaxLength = 1000;
            dataTable309.Columns.Add("Operation", typeof(string));
            dataTable309.Columns["Operation"].AllowDBNull = true;
            dataTable309.Columns["Operation"].ReadOnly = false;
            dataTable309.Columns["Operation"].MaxLength = 50;
            // CreateDateTime is optional and has no default, so it stays DBNull unless the caller
            // sets it.
            dataTable309.Columns.Add("CreateDateTime", typeof(DateTime));
            dataTable309.Columns["CreateDateTime"].AllowDBNull = true;
            dataTable309.Columns["CreateDateTime"].ReadOnly = false;
            DataTable dataTable319 = dataTable309;
            dataTable319.PrimaryKey = new DataColumn[] {
                    dataTable309.Columns["MaterialListDetailReportID"]};
            dataTable309.PrimaryKey[0].AutoIncrement = true;
            dataTable309.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable309.PrimaryKey[0].AutoIncrementStep = -1L;
            DataTable dataTable320 = ds.Tables.Add("MaterialListDetailSeq");
            dataTable320.Columns.Add("sequence", typeof(int));
            dataTable320.Columns["sequence"].AllowDBNull = false;
            dataTable320.Columns["sequence"].ReadOnly = true;
            dataTable320.Columns.Add("DummyName", typeof(string));
            dataTable320.Columns["DummyName"].AllowDBNull = true;
            dataTable320.Columns["DummyName"].ReadOnly = false;
            dataTable320.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable323 = dataTable320;
            dataTable323.PrimaryKey = new DataColumn[] {
                    dataTable320.Columns["sequence"]};
            dataTable320.PrimaryKey[0].AutoIncrement = true;
            dataTable320.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable320.PrimaryKey[0].AutoIncrementStep = -1L;
            DataTable dataTable324 = ds.Tables.Add("MaterialListSeq");
            dataTable324.Columns.Add("sequence", typeof(int));
            dataTable324.Columns["sequence"].AllowDBNull = false;
            dataTable324.Columns["sequence"].ReadOnly = true;
            dataTable324.Columns.Add("DummyName", typeof(string));
            dataTable324.Columns["DummyName"].AllowDBNull = true;
            dataTable324.Columns["DummyName"].ReadOnly = false;
            dataTable324.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable327 = dataTable324;
            dataTable327.PrimaryKey = new DataColumn[] {
                    dataTable324.Columns["sequence"]};
            dataTable324.PrimaryKey[0].AutoIncrement = true;
            dataTable324.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable324.PrimaryKey[0].AutoIncrementStep = -1L;
            // NonTJProduct is a child of ProductGrouping through a nullable ProductGroupingID, and
            // a null value skips the check. SupplierSeries is the only required text column.
            // IsDelete is nullable here, unlike the required IsDelete of the operation and detail
            // tables.
            DataTable dataTable328 = ds.Tables.Add("NonTJProduct");
            dataTable328.Columns.Add("NonTJProductID", typeof(int));
            dataTable328.Columns["NonTJProductID"].AllowDBNull = false;
            dataTable328.Columns["NonTJProductID"].ReadOnly = true;
            dataTable328.Columns.Add("SupplierSeries", typeof(string));
            dataTable328.Columns["SupplierSeries"].AllowDBNull = false;
            dataTable328.Columns["SupplierSeries"].ReadOnly = false;
            dataTable328.Columns["SupplierSeries"].MaxLength = 128;
            dataTable328.Columns.Add("Model", typeof(string));
            dataTable328.Columns["Model"].AllowDBNull = true;
            dataTable328.Columns["Model"].ReadOnly = false;
            dataTable328.Columns["Model"].MaxLength = 50;
            dataTable328.Columns.Add("Series", typeof(string));
            dataTable328.Columns["Series"].AllowDBNull = true;
            dataTable328.Columns["Series"].ReadOnly = false;
            dataTable328.Columns["Series"].MaxLength = 50;
            dataTable328.Columns.Add("Supplier", typeof(string));
            dataTable328.Columns["Supplier"].AllowDBNull = true;
            dataTable328.Columns["Supplier"].ReadOnly = false;
            dataTable328.Columns["Supplier"].MaxLength = 50;
            dataTable328.Columns.Add("IsDelete", typeof(bool));
            dataTable328.Columns["IsDelete"].AllowDBNull = true;
            dataTable328.Columns["IsDelete"].ReadOnly = false;
            dataTable328.Columns.Add("ProductGroupingID", typeof(int));
            dataTable328.Columns["ProductGroupingID"].AllowDBNull = true;
            dataTable328.Columns["ProductGroupingID"].ReadOnly = false;
            DataTable dataTable337 = dataTable328;
            dataTable337.PrimaryKey = new DataColumn[] {
                    dataTable328.Columns["NonTJProductID"]};
            dataTable328.PrimaryKey[0].AutoIncrement = true;
            dataTable328.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable328.PrimaryKey[0].AutoIncrementStep = -1L;
            // NonTJProductItem has no relation to NonTJProduct or to any other table, so Series
            // and SupplierSeries are copied text. Only its generated key and Version are required.
            DataTable dataTable338 = ds.Tables.Add("NonTJProductItem");
            dataTable338.Columns.Add("ProductItemID", typeof(int));
            dataTable338.Columns["ProductItemID"].AllowDBNull = false;
            dataTable338.Columns["ProductItemID"].ReadOnly = true;
            dataTable338.Columns.Add("Series", typeof(string));
            dataTable338.Columns["Series"].AllowDBNull = true;
            dataTable338.Columns["Series"].ReadOnly = false;
            dataTable338.Columns["Series"].MaxLength = 128;
            dataTable338.Columns.Add("SupplierSeries", typeof(string));
            dataTable338.Columns["SupplierSeries"].AllowDBNull = true;
            dataTable338.Columns["SupplierSeries"].ReadOnly = false;
            dataTable338.Columns["SupplierSeries"].MaxLength = 128;
            dataTable338.Columns.Add("IsSelected", typeof(bool));
            dataTable338.Columns["IsSelected"].AllowDBNull = true;
            dataTable338.Columns["IsSelected"].ReadOnly = false;
            // InStock, Allocated, TargetLevel and OrderTo are optional ints with no rule between
            // them. Allocated may exceed InStock, and negative values are stored as given.
            dataTable338.Columns.Add("InStock", typeof(int));
            dataTable338.Columns["InStock"].AllowDBNull = true;
            dataTable338.Columns["InStock"].ReadOnly = false;
            dataTable338.Columns.Add("Allocated", typeof(int));
            dataTable338.Columns["Allocated"].AllowDBNull = true;
            dataTable338.Columns["Allocated"].ReadOnly = false;
            dataTable338.Columns.Add("TargetLevel", typeof(int));
            dataTable338.Columns["TargetLevel"].AllowDBNull = true;
            dataTable338.Columns["TargetLevel"].ReadOnly = false;
            dataTable338.Columns.Add("OrderTo", typeof(int));
            dataTable338.Columns["OrderTo"].AllowDBNull = true;
            dataTable338.Columns["OrderTo"].ReadOnly = false;
            dataTable338.Columns.Add("Location", typeof(string));
            dataTable338.Columns["Location"].AllowDBNull = true;
            dataTable338.Columns["Location"].ReadOnly = false;
            dataTable338.Columns["Location"].MaxLength = 50;
            dataTable338.Columns.Add("Version", typeof(int));
            dataTable338.Columns["Version"].AllowDBNull = false;
            dataTable338.Columns["Version"].ReadOnly = false;
            DataTable dataTable352 = dataTable338;
            dataTable352.PrimaryKey = new DataColumn[] {
                    dataTable338.Columns["ProductItemID"]};
            dataTable338.PrimaryKey[0].AutoIncrement = true;
            dataTable338.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable338.PrimaryKey[0].AutoIncrementStep = -1L;
            // No relation refers to OutfeedOptimization. The OutfeedOptimization text columns in
            // MaterialList and MaterialListDetail share its 255-character limit, and nothing more.
            DataTable dataTable353 = ds.Tables.Add("OutfeedOptimization");
            dataTable353.Columns.Add("OutfeedOptimizationID", typeof(int));
            dataTable353.Columns["OutfeedOptimizationID"].AllowDBNull = false;
            dataTable353.Columns["OutfeedOptimizationID"].ReadOnly = true;
            dataTable353.Columns.Add("OutfeedOptimization", typeof(string));
            dataTable353.Columns["OutfeedOptimization"].AllowDBNull = true;
            dataTable353.Columns["OutfeedOptimization"].ReadOnly = false;
            dataTable353.Columns["OutfeedOptimization"].MaxLength = 255;
            dataTable353.Columns.Add("SortOrder", typeof(int));
            dataTable353.Columns["SortOrder"].AllowDBNull = true;
            dataTable353.Columns["SortOrder"].ReadOnly = false;
            DataTable dataTable356 = dataTable353;
            dataTable356.PrimaryKey = new DataColumn[] {
                    dataTable353.Columns["OutfeedOptimizationID"]};
            dataTable353.PrimaryKey[0].AutoIncrement = true;
            dataTable353.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable353.PrimaryKey[0].AutoIncrementStep = -1L;
            // PermissionGroup is a child of User and the parent of PermissionGroupRoleAssignment
            // and UserPermissionGroupAssignment. A group still named in either table cannot be
            // deleted. A user named by a group's UserID cannot be deleted while that group exists.
            DataTable dataTable357 = ds.Tables.Add("PermissionGroup");
            dataTable357.Columns.Add("PermissionGroupID", typeof(int));
            dataTable357.Columns["PermissionGroupID"].AllowDBNull = false;
            dataTable357.Columns["PermissionGroupID"].ReadOnly = true;
            dataTable357.Columns.Add("PermissionGroupName", typeof(string));
            dataTable357.Columns["PermissionGroupName"].AllowDBNull = false;
            dataTable357.Columns["PermissionGroupName"].ReadOnly = false;
            dataTable357.Columns["PermissionGroupName"].MaxLength = 100;
            dataTable357.Columns.Add("PermissionGroupDescription", typeof(string));
            dataTable357.Columns["PermissionGroupDescription"].AllowDBNull = true;
            dataTable357.Columns["PermissionGroupDescription"].ReadOnly = false;
            // PermissionGroupDescription allows 500 characters, five times the 100 allowed for the
            // group name.
            dataTable357.Columns["PermissionGroupDescription"].MaxLength = 500;
            dataTable357.Columns.Add("UserID", typeof(int));
            dataTable357.Columns["UserID"].AllowDBNull = false;
            dataTable357.Columns["UserID"].ReadOnly = false;
            DataTable dataTable366 = dataTable357;
            dataTable366.PrimaryKey = new DataColumn[] {
                    dataTable357.Columns["PermissionGroupID"]};
            dataTable357.PrimaryKey[0].AutoIncrement = true;
            dataTable357.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable357.PrimaryKey[0].AutoIncrementStep = -1L;
            // Each row links an existing PermissionGroup to an existing Role. Nothing makes the
            // group and role pair unique, so the same pair may appear in several rows with
            // different flags.
            DataTable dataTable367 = ds.Tables.Add("PermissionGroupRoleAssignment");
            dataTable367.Columns.Add("PermissionGroupRoleAssignmentID", typeof(int));
            dataTable367.Columns["PermissionGroupRoleAssignmentID"].AllowDBNull = false;
            dataTable367.Columns["PermissionGroupRoleAssignmentID"].ReadOnly = true;
            dataTable367.Columns.Add("PermissionGroupID", typeof(int));
            dataTable367.Columns["PermissionGroupID"].AllowDBNull = false;
            dataTable367.Columns["PermissionGroupID"].ReadOnly = false;
            dataTable367.Columns.Add("RoleID", typeof(int));
            dataTable367.Columns["RoleID"].AllowDBNull = false;
            dataTable367.Columns["RoleID"].ReadOnly = false;
            // All four permission flags are required and have no default, so each must be set to
            // true or false before the row is added.
            dataTable367.Columns.Add("PermissionRead", typeof(bool));
            dataTable367.Columns["PermissionRead"].AllowDBNull = false;
            dataTable367.Columns["PermissionRead"].ReadOnly = false;
            dataTable367.Columns.Add("PermissionCreate", typeof(bool));
            dataTable367.Columns["PermissionCreate"].AllowDBNull = false;
            dataTable367.Columns["PermissionCreate"].ReadOnly = false;
            dataTable367.Columns.Add("PermissionUpdate", typeof(bool));
            dataTable367.Columns["PermissionUpdate"].AllowDBNull = false;
            dataTable367.Columns["PermissionUpdate"].ReadOnly = false;
            dataTable367.Columns.Add("PermissionDelete", typeof(bool));
            dataTable367.Columns["PermissionDelete"].AllowDBNull = false;
            dataTable367.Columns["PermissionDelete"].ReadOnly = false;
            DataTable dataTable378 = dataTable367;
            dataTable378.PrimaryKey = new DataColumn[] {
                    dataTable367.Columns["PermissionGroupRoleAssignmentID"]};
            dataTable367.PrimaryKey[0].AutoIncrement = true;
            dataTable367.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable367.PrimaryKey[0].AutoIncrementStep = -1L;
            // Precision is the parent of TJProductItem.PrecisionID only. That relation has no
            // cascade, so a Precision row used by any product item can be neither deleted nor
            // given a new key.
            DataTable dataTable379 = ds.Tables.Add("Precision");
            // PrecisionID is a caller-supplied string key, up to 50 characters and not generated.
            // Key matching ignores case, as set in NewDataSet.
            dataTable379.Columns.Add("PrecisionID", typeof(string));
            dataTable379.Columns["PrecisionID"].AllowDBNull = false;
            dataTable379.Columns["PrecisionID"].ReadOnly = false;
            dataTable379.Columns["PrecisionID"].MaxLength = 50;
            dataTable379.Columns.Add("PrecisionDescription", typeof(string));
            dataTable379.Columns["PrecisionDescription"].AllowDBNull = true;
            dataTable379.Columns["PrecisionDescription"].ReadOnly = false;
            dataTable379.Columns["PrecisionDescription"].MaxLength = 50;
            DataTable dataTable382 = dataTable379;
            dataTable382.PrimaryKey = new DataColumn[] {
                    dataTable379.Columns["PrecisionID"]};
            // Process is the parent of ProcessGroupToProcessAssignment.ProcessID only.
            // ProcessToProcessAssignment and ConcreteProcessToProcessAssignment do not refer to
            // it. ProcessName is required but not unique.
            DataTable dataTable383 = ds.Tables.Add("Process");
            dataTable383.Columns.Add("ProcessID", typeof(int));
            dataTable383.Columns["ProcessID"].AllowDBNull = false;
            dataTable383.Columns["ProcessID"].ReadOnly = true;
            dataTable383.Columns.Add("ProcessName", typeof(string));
            dataTable383.Columns["ProcessName"].AllowDBNull = false;
            dataTable383.Columns["ProcessName"].ReadOnly = false;
            dataTable383.Columns["ProcessName"].MaxLength = 128;
            DataTable dataTable386 = dataTable383;
            dataTable386.PrimaryKey = new DataColumn[] {
                    dataTable383.Columns["ProcessID"]};
            dataTable383.PrimaryKey[0].AutoIncrement = true;
            dataTable383.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable383.PrimaryKey[0].AutoIncrementStep = -1L;
            // ProcessGroup is the parent of ProcessGroupToProcessAssignment.ProcessGroupID. Its
            // name is required but not unique.
            DataTable dataTable387 = ds.Tables.Add("ProcessGroup");
            dataTable387.Columns.Add("ProcessGroupID", typeof(int));
            dataTable387.Columns["ProcessGroupID"].AllowDBNull = false;
            dataTable387.Columns["ProcessGroupID"].ReadOnly = true;
            dataTable387.Columns.Add("ProcessGroupName", typeof(string));
            dataTable387.Columns["ProcessGroupName"].AllowDBNull = false;
            dataTable387.Columns["ProcessGroupName"].ReadOnly = false;
            dataTable387.Columns["ProcessGroupName"].MaxLength = 128;
            DataTable dataTable390 = dataTable387;
            dataTable390.PrimaryKey = new DataColumn[] {
                    dataTable387.Columns["ProcessGroupID"]};
            dataTable387.PrimaryKey[0].AutoIncrement = true;
            dataTable387.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable387.PrimaryKey[0].AutoIncrementStep = -1L;
            // This link table needs an existing ProcessGroup and an existing Process. Its own key
            // is a required reference from ProcessToWorkflowAssignment. The group and process pair
            // is not unique, so one process may be linked to the same group more than once.
            DataTable dataTable391 = ds.Tables.Add("ProcessGroupToProcessAssignment");
            dataTable391.Columns.Add("ProcessGroupToProcessAssignmentID", typeof(int));
            dataTable391.Columns["ProcessGroupToProcessAssignmentID"].AllowDBNull = false;
            dataTable391.Columns["ProcessGroupToProcessAssignmentID"].ReadOnly = true;
            dataTable391.Columns.Add("ProcessGroupID", typeof(int));
            dataTable391.Columns["ProcessGroupID"].AllowDBNull = false;
            dataTable391.Columns["ProcessGroupID"].ReadOnly = false;
            dataTable391.Columns.Add("ProcessID", typeof(int));
            dataTable391.Columns["ProcessID"].AllowDBNull = false;
            dataTable391.Columns["ProcessID"].ReadOnly = false;
            DataTable dataTable396 = dataTable391;
            dataTable396.PrimaryKey = new DataColumn[] {
                    dataTable391.Columns["ProcessGroupToProcessAssignmentID"]};
            dataTable391.PrimaryKey[0].AutoIncrement = true;
            dataTable391.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable391.PrimaryKey[0].AutoIncrementStep = -1L;
            // ProcessStatus is referenced twice: by
            // ConcreteJobToProcessAssignment.JobProcessStatusID and by
            // ProcessToWorkflowAssignment.StartingProcessStatusID. A status named in either table
            // cannot be deleted.
            DataTable dataTable397 = ds.Tables.Add("ProcessStatus");
            dataTable397.Columns.Add("ProcessStatusID", typeof(int));
            dataTable397.Columns["ProcessStatusID"].AllowDBNull = false;
            dataTable397.Columns["ProcessStatusID"].ReadOnly = true;
            dataTable397.Columns.Add("ProcessStatusName", typeof(string));
            dataTable397.Columns["ProcessStatusName"].AllowDBNull = false;
            dataTable397.Columns["ProcessStatusName"].ReadOnly = false;
            dataTable397.Columns["ProcessStatusName"].MaxLength = 128;
            DataTable dataTable400 = dataTable397;
            dataTable400.PrimaryKey = new DataColumn[] {
                    dataTable397.Columns["ProcessStatusID"]};
            dataTable397.PrimaryKey[0].AutoIncrement = true;
            dataTable397.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable397.PrimaryKey[0].AutoIncrementStep = -1L;
            // ProcessToProcessAssignment needs both of its process columns to match existing
            // ProcessToWorkflowAssignment keys. A row may name the same assignment on both sides,
            // since nothing compares the two columns.
            DataTable dataTable401 = ds.Tables.Add("ProcessToProcessAssignment");
            dataTable401.Columns.Add("ProcessToProcessAssignmentID", typeof(int));
            dataTable401.Columns["ProcessToProcessAssignmentID"].AllowDBNull = false;
            dataTable401.Columns["ProcessToProcessAssignmentID"].ReadOnly = true;
            dataTable401.Columns.Add("PredecessorProcessID", typeof(int));
            dataTable401.Columns["PredecessorProcessID"].AllowDBNull = false;
            dataTable401.Columns["PredecessorProcessID"].ReadOnly = false;
            dataTable401.Columns.Add("SuccessorProcessID", typeof(int));
            dataTable401.Columns["SuccessorProcessID"].AllowDBNull = false;
            dataTable401.Columns["SuccessorProcessID"].ReadOnly = false;
            // IsActive is required here, while the IsActive of ProcessToWorkflowAssignment below
            // is nullable. A new row must therefore say true or false explicitly.
            dataTable401.Columns.Add("IsActive", typeof(bool));
            dataTable401.Columns["IsActive"].AllowDBNull = false;
            dataTable401.Columns["IsActive"].ReadOnly = false;
            DataTable dataTable406 = dataTable401;
            dataTable406.PrimaryKey = new DataColumn[] {
                    dataTable401.Columns["ProcessToProcessAssignmentID"]};
            dataTable401.PrimaryKey[0].AutoIncrement = true;
            dataTable401.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable401.PrimaryKey[0].AutoIncrementStep = -1L;
            // ProcessToWorkflowAssignment has three required parents: Workflow, ProcessStatus
            // (through StartingProcessStatusID) and ProcessGroupToProcessAssignment.
            // ConcreteJobToProcessAssignment and both sides of ProcessToProcessAssignment refer to
            // its key. An assignment in use in either table cannot be deleted.
            DataTable dataTable407 = ds.Tables.Add("ProcessToWorkflowAssignment");
            dataTable407.Columns.Add("ProcessToWorkflowAssignmentID", typeof(int));
            dataTable407.Columns["ProcessToWorkflowAssignmentID"].AllowDBNull = false;
            dataTable407.Columns["ProcessToWorkflowAssignmentID"].ReadOnly = true;
            dataTable407.Columns.Add("WorkflowID", typeof(int));
            dataTable407.Columns["WorkflowID"].AllowDBNull = false;
            dataTable407.Columns["WorkflowID"].ReadOnly = false;
            dataTable407.Columns.Add("StartingProcessStatusID", typeof(int));
            dataTable407.Columns["StartingProcessStatusID"].AllowDBNull = false;
            dataTable407.Columns["StartingProcessStatusID"].ReadOnly = false;
            dataTable407.Columns.Add("ProcessGroupToProcessAssignmentID", typeof(int));
            dataTable407.Columns["ProcessGroupToProcessAssignmentID"].AllowDBNull = false;
            dataTable407.Columns["ProcessGroupToProcessAssignmentID"].ReadOnly = false;
            // ProcessDuration is a required decimal with no unit or lower bound in the schema, so
            // zero or negative durations are stored as given.
            dataTable407.Columns.Add("ProcessDuration", typeof(decimal));
            dataTable407.Columns["ProcessDuration"].AllowDBNull = false;
            dataTable407.Columns["ProcessDuration"].ReadOnly = false;
            // IsActive is optional here, so an assignment may be true, false or DBNull; readers
            // must not treat DBNull as false without checking.
            dataTable407.Columns.Add("IsActive", typeof(bool));
            dataTable407.Columns["IsActive"].AllowDBNull = true;
            dataTable407.Columns["IsActive"].ReadOnly = false;
            DataTable dataTable414 = dataTable407;
            dataTable414.PrimaryKey = new DataColumn[] {
                    dataTable407.Columns["ProcessToWorkflowAssignmentID"]};
            dataTable407.PrimaryKey[0].AutoIncrement = true;
            dataTable407.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable407.PrimaryKey[0].AutoIncrementStep = -1L;
            // Every ProductID in this list must also exist in TJProduct, which
            // ProductIDProductConsiderList checks. A TJProduct row can be neither deleted nor
            // re-keyed while it is listed here.
            DataTable dataTable415 = ds.Tables.Add("ProductConsiderList");
            // ID is required and read-only but not auto-increment. It must be given a value when
            // the row is first created.
            dataTable415.Columns.Add("ID", typeof(int));
            dataTable415.Columns["ID"].AllowDBNull = false;
            dataTable415.Columns["ID"].ReadOnly = true;
            dataTable415.Columns.Add("ProductID", typeof(int));
            dataTable415.Columns["ProductID"].AllowDBNull = false;
            dataTable415.Columns["ProductID"].ReadOnly = false;
            DataTable dataTable418 = dataTable415;
            // The primary key is ProductID, not ID, so each product can appear in this list at
            // most once. A duplicate ProductID throws.
            dataTable418.PrimaryKey = new DataColumn[] {
                    dataTable415.Columns["ProductID"]};
            // ProductGrouping is the parent of ProductGroupingID in both TJProduct and
            // NonTJProduct, and neither relation cascades. A grouping in use by any product can be
            // neither deleted nor re-keyed.
            DataTable dataTable419 = ds.Tables.Add("ProductGrouping");
            dataTable419.Columns.Add("ProductGroupingID", typeof(int));
            dataTable419.Columns["ProductGroupingID"].AllowDBNull = false;
            // ProductGroupingID is caller-assigned. TJProduct and NonTJProduct both reference it.
            dataTable419.Columns["ProductGroupingID"].ReadOnly = false;
            // GroupingName is optional and not unique, so two groupings may share a name or have
            // none.
            dataTable419.Columns.Add("GroupingName", typeof(string));
            dataTable419.Columns["GroupingName"].AllowDBNull = true;
            dataTable419.Columns["GroupingName"].ReadOnly = false;
            dataTable419.Columns["GroupingName"].MaxLength = 128;
            dataTable419.Columns.Add("IsCustom", typeof(bool));
            dataTable419.Columns["IsCustom"].AllowDBNull = true;
            dataTable419.Columns["IsCustom"].ReadOnly = false;
            dataTable419.Columns.Add("LastMaintUser", typeof(string));
            dataTable419.Columns["LastMaintUser"].AllowDBNull = true;
            dataTable419.Columns["LastMaintUser"].ReadOnly = false;
            dataTable419.Columns["LastMaintUser"].MaxLength = 50;
            dataTable419.Columns.Add("LastMaintDateTime", typeof(DateTime));
            dataTable419.Columns["LastMaintDateTime"].AllowDBNull = true;
            dataTable419.Columns["LastMaintDateTime"].ReadOnly = false;
            // Dimension and DefaultDimension are independent texts of up to 50 characters. Nothing
            // makes Dimension fall back to DefaultDimension when it is null.
            dataTable419.Columns.Add("Dimension", typeof(string));
            dataTable419.Columns["Dimension"].AllowDBNull = true;
            dataTable419.Columns["Dimension"].ReadOnly = false;
            dataTable419.Columns["Dimension"].MaxLength = 50;
            // BlockingPanelOptions is optional here and in ProductSeries. No relation or rule
            // links the two tables' values.
            dataTable419.Columns.Add("BlockingPanelOptions", typeof(bool));
            dataTable419.Columns["BlockingPanelOptions"].AllowDBNull = true;
            dataTable419.Columns["BlockingPanelOptions"].ReadOnly = false;
            dataTable419.Columns.Add("DefaultDimension", typeof(string));
            dataTable419.Columns["DefaultDimension"].AllowDBNull = true;
            dataTable419.Columns["DefaultDimension"].ReadOnly = false;
            dataTable419.Columns["DefaultDimension"].MaxLength = 50;
            dataTable419.Columns.Add("DefaultBlockingPanelOptions", typeof(bool));
            // DefaultBlockingPanelOptions is required, although BlockingPanelOptions just above it
            // is nullable.
            dataTable419.Columns["DefaultBlockingPanelOptions"].AllowDBNull = false;
            dataTable419.Columns["DefaultBlockingPanelOptions"].ReadOnly = false;
            DataTable dataTable433 = dataTable419;
            dataTable433.PrimaryKey = new DataColumn[] {
                    dataTable419.Columns["ProductGroupingID"]};
            // ProductionRun is the parent of WorkOrder and InventoryStaging. Besides the key,
            // ProductionDateTime, ProductionStatus and Version are required. The name, the file
            // path and BatchScheduleDate may be null.
            DataTable dataTable434 = ds.Tables.Add("ProductionRun");
            dataTable434.Columns.Add("ProductionRunID", typeof(int));
            dataTable434.Columns["ProductionRunID"].AllowDBNull = false;
            // ProductionRunID is caller-assigned. WorkOrder and InventoryStaging both reference
            // it.
            dataTable434.Columns["ProductionRunID"].ReadOnly = false;
            dataTable434.Columns.Add("ProductionRunName", typeof(string));
            dataTable434.Columns["ProductionRunName"].AllowDBNull = true;
            dataTable434.Columns["ProductionRunName"].ReadOnly = false;
            dataTable434.Columns["ProductionRunName"].MaxLength = 128;
            dataTable434.Columns.Add("ProductionDateTime", typeof(DateTime));
            dataTable434.Columns["ProductionDateTime"].AllowDBNull = false;
            dataTable434.Columns["ProductionDateTime"].ReadOnly = false;
            // ProductionFilePath is stored as text of up to 256 characters. The DataSet does not
            // check that it names an existing file.
            dataTable434.Columns.Add("ProductionFilePath", typeof(string));
            dataTable434.Columns["ProductionFilePath"].AllowDBNull = true;
            dataTable434.Columns["ProductionFilePath"].ReadOnly = false;
            dataTable434.Columns["ProductionFilePath"].MaxLength = 256;
            // ProductionStatus is a required int, with no lookup table or relation in this schema.
            dataTable434.Columns.Add("ProductionStatus", typeof(int));
            dataTable434.Columns["ProductionStatus"].AllowDBNull = false;
            dataTable434.Columns["ProductionStatus"].ReadOnly = false;
            dataTable434.Columns.Add("Version", typeof(int));
            dataTable434.Columns["Version"].AllowDBNull = false;
            dataTable434.Columns["Version"].ReadOnly = false;
            // BatchScheduleDate is optional. Nothing compares it with ProductionDateTime, so
            // either may be earlier.
            dataTable434.Columns.Add("BatchScheduleDate", typeof(DateTime));
            dataTable434.Columns["BatchScheduleDate"].AllowDBNull = true;
            dataTable434.Columns["BatchScheduleDate"].ReadOnly = false;
            DataTable dataTable443 = dataTable434;
            dataTable443.PrimaryKey = new DataColumn[] {
                    dataTable434.Columns["ProductionRunID"]};
            DataTable dataTable444 = ds.Tables.Add("ProductionRunSeq");
            dataTable444.Columns.Add("sequence", typeof(int));
            dataTable444.Columns["sequence"].AllowDBNull = false;
            dataTable444.Columns["sequence"].ReadOnly = true;
            dataTable444.Columns.Add("DummyName", typeof(string));
            dataTable444.Columns["DummyName"].AllowDBNull = true;
            dataTable444.Columns["DummyName"].ReadOnly = false;
            dataTable444.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable447 = dataTable444;
            dataTable447.PrimaryKey = new DataColumn[] {
                    dataTable444.Columns["sequence"]};
            dataTable444.PrimaryKey[0].AutoIncrement = true;
            dataTable444.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable444.PrimaryKey[0].AutoIncrementStep = -1L;
            // ProductSeries is not linked to any other table by a relation. Every column except
            // its generated key is optional, and DefaultValue and UserValue are separate ints with
            // no rule between them.
            DataTable dataTable448 = ds.Tables.Add("ProductSeries");
            dataTable448.Columns.Add("ProductSeriesID", typeof(int));
            dataTable448.Columns["ProductSeriesID"].AllowDBNull = false;
            dataTable448.Columns["ProductSeriesID"].ReadOnly = true;
            dataTable448.Columns.Add("ProductSeries", typeof(string));
            dataTable448.Columns["ProductSeries"].AllowDBNull = true;
            dataTable448.Columns["ProductSeries"].ReadOnly = false;
            dataTable448.Columns["ProductSeries"].MaxLength = 128;
            dataTable448.Columns.Add("ProductWidth", typeof(decimal));
            dataTable448.Columns["ProductWidth"].AllowDBNull = true;
            dataTable448.Columns["ProductWidth"].ReadOnly = false;
            dataTable448.Columns.Add("DefaultValue", typeof(int));
            dataTable448.Columns["DefaultValue"].AllowDBNull = true;
            dataTable448.Columns["DefaultValue"].ReadOnly = false;
            dataTable448.Columns.Add("UserValue", typeof(int));
            dataTable448.Columns["UserValue"].AllowDBNull = true;
            dataTable448.Columns["UserValue"].ReadOnly = false;
            dataTable448.Columns.Add("BlockingPanelOptions", typeof(bool));
            // SeriesStatusID gets no settings of its own, so it keeps the DataColumn defaults:
            // nullable and writable.
            dataTable448.Columns.Add("SeriesStatusID", typeof(int));
            dataTable448.Columns["BlockingPanelOptions"].AllowDBNull = true;
            dataTable448.Columns["BlockingPanelOptions"].ReadOnly = false;
            DataTable dataTable457 = dataTable448;
            dataTable457.PrimaryKey = new DataColumn[] {
                    dataTable448.Columns["ProductSeriesID"]};
            dataTable448.PrimaryKey[0].AutoIncrement = true;
            dataTable448.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable448.PrimaryKey[0].AutoIncrementStep = -1L;
            // Project is a child of ProjectGrouping through Uid and the parent of Site through its
            // caller-assigned ProjectID. Neither relation cascades, so a project that has sites
            // can be neither deleted nor re-keyed. Only ProjectID, Uid and Version are required.
            DataTable dataTable458 = ds.Tables.Add("Project");
            dataTable458.Columns.Add("ProjectID", typeof(int));
            dataTable458.Columns["ProjectID"].AllowDBNull = false;
            dataTable458.Columns["ProjectID"].ReadOnly = false;
            // Uid is required and must match an existing ProjectGrouping.Uid through the
            // UidProject relation.
            dataTable458.Columns.Add("Uid", typeof(int));
            dataTable458.Columns["Uid"].AllowDBNull = false;
            dataTable458.Columns["Uid"].ReadOnly = false;
            dataTable458.Columns.Add("ProjectName", typeof(string));
            dataTable458.Columns["ProjectName"].AllowDBNull = true;
            dataTable458.Columns["ProjectName"].ReadOnly = false;
            dataTable458.Columns["ProjectName"].MaxLength = 128;
            dataTable458.Columns.Add("Creator", typeof(string));
            dataTable458.Columns["Creator"].AllowDBNull = true;
            dataTable458.Columns["Creator"].ReadOnly = false;
            dataTable458.Columns["Creator"].MaxLength = 50;
            dataTable458.Columns.Add("CreationDateTime", typeof(DateTime));
            dataTable458.Columns["CreationDateTime"].AllowDBNull = true;
            dataTable458.Columns["CreationDateTime"].ReadOnly = false;
            dataTable458.Columns.Add("CompletionDateTime", typeof(DateTime));
            dataTable458.Columns["CompletionDateTime"].AllowDBNull = true;
            dataTable458.Columns["CompletionDateTime"].ReadOnly = false;
            dataTable458.Columns.Add("LastMaintUser", typeof(string));
            dataTable458.Columns["LastMaintUser"].AllowDBNull = true;
            dataTable458.Columns["LastMaintUser"].ReadOnly = false;
            dataTable458.Columns["LastMaintUser"].MaxLength = 50;
            dataTable458.Columns.Add("LastMaintDate", typeof(DateTime));
            dataTable458.Columns["LastMaintDate"].AllowDBNull = true;
            dataTable458.Columns["LastMaintDate"].ReadOnly = false;
            dataTable458.Columns.Add("Status", typeof(string));
            dataTable458.Columns["Status"].AllowDBNull = true;
            dataTable458.Columns["Status"].ReadOnly = false;
            dataTable458.Columns["Status"].MaxLength = 50;
            dataTable458.Columns.Add("Notes", typeof(string));
            dataTable458.Columns["Notes"].AllowDBNull = true;
            dataTable458.Columns["Notes"].ReadOnly = false;
            dataTable458.Columns["Notes"].MaxLength = 1024;
            dataTable458.Columns.Add("Version", typeof(int));
            dataTable458.Columns["Version"].AllowDBNull = false;
            dataTable458.Columns["Version"].ReadOnly = false;
            DataTable dataTable472 = dataTable458;
            dataTable472.PrimaryKey = new DataColumn[] {
                    dataTable458.Columns["ProjectID"]};
            // ProjectGrouping only acts as a parent, of Project.Uid. Every column except Uid and
            // Version is optional, so IsRoot, IsMoveable and IsDelete may be DBNull rather than
            // false.
            DataTable dataTable473 = ds.Tables.Add("ProjectGrouping");
            // Uid is the caller-assigned key of the grouping tree. ParentID and ChildID are plain
            // nullable ints, with no relation to enforce them.
            dataTable473.Columns.Add("Uid", typeof(int));
            dataTable473.Columns["Uid"].AllowDBNull = false;
            dataTable473.Columns["Uid"].ReadOnly = false;
            dataTable473.Columns.Add("IsDelete", typeof(bool));
            dataTable473.Columns["IsDelete"].AllowDBNull = true;
            dataTable473.Columns["IsDelete"].ReadOnly = false;
            dataTable473.Columns.Add("CreationDateTime", typeof(DateTime));
            dataTable473.Columns["CreationDateTime"].AllowDBNull = true;
            dataTable473.Columns["CreationDateTime"].ReadOnly = false;
            dataTable473.Columns.Add("OwnerID", typeof(int));
            dataTable473.Columns["OwnerID"].AllowDBNull = true;
            dataTable473.Columns["OwnerID"].ReadOnly = false;
            dataTable473.Columns.Add("LastModifiedTime", typeof(DateTime));
            dataTable473.Columns["LastModifiedTime"].AllowDBNull = true;
            dataTable473.Columns["LastModifiedTime"].ReadOnly = false;
            dataTable473.Columns.Add("IsMoveable", typeof(bool));
            dataTable473.Columns["IsMoveable"].AllowDBNull = true;
            dataTable473.Columns["IsMoveable"].ReadOnly = false;
            dataTable473.Columns.Add("IsRoot", typeof(bool));
            dataTable473.Columns["IsRoot"].AllowDBNull = true;
            dataTable473.Columns["IsRoot"].ReadOnly = false;
            dataTable473.Columns.Add("ImageIndex", typeof(int));
            dataTable473.Columns["ImageIndex"].AllowDBNull = true;
            dataTable473.Columns["ImageIndex"].ReadOnly = false;
            dataTable473.Columns.Add("SelectedImageIndex", typeof(int));
            dataTable473.Columns["SelectedImageIndex"].AllowDBNull = true;
            dataTable473.Columns["SelectedImageIndex"].ReadOnly = false;
            dataTable473.Columns.Add("ParentID", typeof(int));
            dataTable473.Columns["ParentID"].AllowDBNull = true;
            dataTable473.Columns["ParentID"].ReadOnly = false;
            dataTable473.Columns.Add("ChildID", typeof(int));
            dataTable473.Columns["ChildID"].AllowDBNull = true;
            dataTable473.Columns["ChildID"].ReadOnly = false;
            dataTable473.Columns.Add("Sort", typeof(int));
            dataTable473.Columns["Sort"].AllowDBNull = true;
            dataTable473.Columns["Sort"].ReadOnly = false;
            // SName and FullName are independent optional texts. The schema does not build one
            // from the other or check that one contains the other.
            dataTable473.Columns.Add("SName", typeof(string));
            dataTable473.Columns["SName"].AllowDBNull = true;
            dataTable473.Columns["SName"].ReadOnly = false;
            dataTable473.Columns["SName"].MaxLength = 256;
            dataTable473.Columns.Add("FullName", typeof(string));
            dataTable473.Columns["FullName"].AllowDBNull = true;
            dataTable473.Columns["FullName"].ReadOnly = false;
            dataTable473.Columns["FullName"].MaxLength = 1024;
            dataTable473.Columns.Add("Version", typeof(int));
            dataTable473.Columns["Version"].AllowDBNull = false;
            dataTable473.Columns["Version"].ReadOnly = false;
            DataTable dataTable489 = dataTable473;
            dataTable489.PrimaryKey = new DataColumn[] {
                    dataTable473.Columns["Uid"]};
            DataTable dataTable490 = ds.Tables.Add("ProjectGroupingSeq");
            dataTable490.Columns.Add("sequence", typeof(int));
            dataTable490.Columns["sequence"].AllowDBNull = false;
            dataTable490.Columns["sequence"].ReadOnly = true;
            dataTable490.Columns.Add("DummyName", typeof(string));
            dataTable490.Columns["DummyName"].AllowDBNull = true;
            dataTable490.Columns["DummyName"].ReadOnly = false;
            dataTable490.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable493 = dataTable490;
            dataTable493.PrimaryKey = new DataColumn[] {
                    dataTable490.Columns["sequence"]};
            dataTable490.PrimaryKey[0].AutoIncrement = true;
            dataTable490.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable490.PrimaryKey[0].AutoIncrementStep = -1L;
            DataTable dataTable494 = ds.Tables.Add("ProjectSeq");
            dataTable494.Columns.Add("sequence", typeof(int));
            dataTable494.Columns["sequence"].AllowDBNull = false;
            dataTable494.Columns["sequence"].ReadOnly = true;
            dataTable494.Columns.Add("DummyName", typeof(string));
            dataTable494.Columns["DummyName"].AllowDBNull = true;
            dataTable494.Columns["DummyName"].ReadOnly = false;
            dataTable494.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable497 = dataTable494;
            dataTable497.PrimaryKey = new DataColumn[] {
                    dataTable494.Columns["sequence"]};
            dataTable494.PrimaryKey[0].AutoIncrement = true;
            dataTable494.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable494.PrimaryKey[0].AutoIncrementStep = -1L;
            // Role is the parent of RoleID in AuthorizationPermissionsMap,
            // PermissionGroupRoleAssignment and UserRoleAssignment. A role named in any of them
            // cannot be deleted. RoleName is optional and not unique.
            DataTable dataTable498 = ds.Tables.Add("Role");
            dataTable498.Columns.Add("RoleID", typeof(int));
            dataTable498.Columns["RoleID"].AllowDBNull = false;
            dataTable498.Columns["RoleID"].ReadOnly = true;
            dataTable498.Columns.Add("RoleName", typeof(string));
            dataTable498.Columns["RoleName"].AllowDBNull = true;
            dataTable498.Columns["RoleName"].ReadOnly = false;
            dataTable498.Columns["RoleName"].MaxLength = 50;
            DataTable dataTable501 = dataTable498;
            dataTable501.PrimaryKey = new DataColumn[] {
                    dataTable498.Columns["RoleID"]};
            dataTable498.PrimaryKey[0].AutoIncrement = true;
            dataTable498.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable498.PrimaryKey[0].AutoIncrementStep = -1L;
            // SessionSeq has the same Seq shape as the others, but this schema has no table named
            // Session.
            DataTable dataTable502 = ds.Tables.Add("SessionSeq");
            dataTable502.Columns.Add("sequence", typeof(int));
            dataTable502.Columns["sequence"].AllowDBNull = false;
            dataTable502.Columns["sequence"].ReadOnly = true;
            dataTable502.Columns.Add("DummyName", typeof(string));
            dataTable502.Columns["DummyName"].AllowDBNull = true;
            dataTable502.Columns["DummyName"].ReadOnly = false;
            dataTable502.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable505 = dataTable502;
            dataTable505.PrimaryKey = new DataColumn[] {
                    dataTable502.Columns["sequence"]};
            dataTable502.PrimaryKey[0].AutoIncrement = true;
            dataTable502.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable502.PrimaryKey[0].AutoIncrementStep = -1L;
            // Site is a child of Project and the parent of MaterialList. None of the relations
            // above it cascades. With ProjectGrouping above Project, rows must be added in the
            // order ProjectGrouping, Project, Site, MaterialList, and deleted in the reverse
            // order.
            DataTable dataTable506 = ds.Tables.Add("Site");
            dataTable506.Columns.Add("SiteID", typeof(int));
            dataTable506.Columns["SiteID"].AllowDBNull = false;
            dataTable506.Columns["SiteID"].ReadOnly = false;
            dataTable506.Columns.Add("ProjectID", typeof(int));
            dataTable506.Columns["ProjectID"].AllowDBNull = false;
            dataTable506.Columns["ProjectID"].ReadOnly = false;
            dataTable506.Columns.Add("SiteName", typeof(string));
            dataTable506.Columns["SiteName"].AllowDBNull = true;
            dataTable506.Columns["SiteName"].ReadOnly = false;
            dataTable506.Columns["SiteName"].MaxLength = 128;
            dataTable506.Columns.Add("Creator", typeof(string));
            dataTable506.Columns["Creator"].AllowDBNull = true;
            dataTable506.Columns["Creator"].ReadOnly = false;
            dataTable506.Columns["Creator"].MaxLength = 50;
            dataTable506.Columns.Add("CreationDateTime", typeof(DateTime));
            dataTable506.Columns["CreationDateTime"].AllowDBNull = true;
            dataTable506.Columns["CreationDateTime"].ReadOnly = false;
            dataTable506.Columns.Add("CompletionDateTime", typeof(DateTime));
            dataTable506.Columns["CompletionDateTime"].AllowDBNull = true;
            dataTable506.Columns["CompletionDateTime"].ReadOnly = false;
            dataTable506.Columns.Add("LastMaintUser", typeof(string));
            dataTable506.Columns["LastMaintUser"].AllowDBNull = true;
            dataTable506.Columns["LastMaintUser"].ReadOnly = false;
            dataTable506.Columns["LastMaintUser"].MaxLength = 50;
            dataTable506.Columns.Add("LastMaintDate", typeof(DateTime));
            dataTable506.Columns["LastMaintDate"].AllowDBNull = true;
            dataTable506.Columns["LastMaintDate"].ReadOnly = false;
            dataTable506.Columns.Add("Status", typeof(string));
            dataTable506.Columns["Status"].AllowDBNull = true;
            dataTable506.Columns["Status"].ReadOnly = false;
            dataTable506.Columns["Status"].MaxLength = 50;
            dataTable506.Columns.Add("Notes", typeof(string));
            dataTable506.Columns["Notes"].AllowDBNull = true;
            dataTable506.Columns["Notes"].ReadOnly = false;
            dataTable506.Columns["Notes"].MaxLength = 1024;
            dataTable506.Columns.Add("Version", typeof(int));
            dataTable506.Columns["Version"].AllowDBNull = false;
            dataTable506.Columns["Version"].ReadOnly = false;
            DataTable dataTable520 = dataTable506;
            dataTable520.PrimaryKey = new DataColumn[] {
                    dataTable506.Columns["SiteID"]};
            DataTable dataTable521 = ds.Tables.Add("SiteSeq");
            dataTable521.Columns.Add("sequence", typeof(int));
            dataTable521.Columns["sequence"].AllowDBNull = false;
            dataTable521.Columns["sequence"].ReadOnly = true;
            dataTable521.Columns.Add("DummyName", typeof(string));
            dataTable521.Columns["DummyName"].AllowDBNull = true;
            dataTable521.Columns["DummyName"].ReadOnly = false;
            dataTable521.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable524 = dataTable521;
            dataTable524.PrimaryKey = new DataColumn[] {
                    dataTable521.Columns["sequence"]};
            dataTable521.PrimaryKey[0].AutoIncrement = true;
            dataTable521.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable521.PrimaryKey[0].AutoIncrementStep = -1L;
            // State is a value list with optional text and SortOrder. No relation refers to it, so
            // the State text columns of the operation, detail and material list tables are not
            // checked against it.
            DataTable dataTable525 = ds.Tables.Add("State");
            dataTable525.Columns.Add("StateID", typeof(int));
            dataTable525.Columns["StateID"].AllowDBNull = false;
            dataTable525.Columns["StateID"].ReadOnly = true;
            dataTable525.Columns.Add("State", typeof(string));
            dataTable525.Columns["State"].AllowDBNull = true;
            dataTable525.Columns["State"].ReadOnly = false;
            dataTable525.Columns["State"].MaxLength = 40;
            dataTable525.Columns.Add("SortOrder", typeof(int));
            dataTable525.Columns["SortOrder"].AllowDBNull = true;
            dataTable525.Columns["SortOrder"].ReadOnly = false;
            DataTable dataTable528 = dataTable525;
            dataTable528.PrimaryKey = new DataColumn[] {
                    dataTable525.Columns["StateID"]};
            dataTable525.PrimaryKey[0].AutoIncrement = true;
            dataTable525.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable525.PrimaryKey[0].AutoIncrementStep = -1L;
            // Status is likewise referenced by no relation. The Status text of MaterialList,
            // Project, Site and WorkOrder is not checked against it.
            DataTable dataTable529 = ds.Tables.Add("Status");
            dataTable529.Columns.Add("StatusID", typeof(int));
            dataTable529.Columns["StatusID"].AllowDBNull = false;
            dataTable529.Columns["StatusID"].ReadOnly = true;
            dataTable529.Columns.Add("Status", typeof(string));
            dataTable529.Columns["Status"].AllowDBNull = true;
            dataTable529.Columns["Status"].ReadOnly = false;
            dataTable529.Columns["Status"].MaxLength = 50;
            dataTable529.Columns.Add("SortOrder", typeof(int));
            dataTable529.Columns["SortOrder"].AllowDBNull = true;
            dataTable529.Columns["SortOrder"].ReadOnly = false;
            DataTable dataTable532 = dataTable529;
            dataTable532.PrimaryKey = new DataColumn[] {
                    dataTable529.Columns["StatusID"]};
            dataTable529.PrimaryKey[0].AutoIncrement = true;
            dataTable529.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable529.PrimaryKey[0].AutoIncrementStep = -1L;
            // TJProduct is a child of ProductGrouping and of itself, and the parent of
            // DropStaging, ProductConsiderList and TJProductItem. None of these relations
            // cascades, so a product can be deleted only once nothing refers to it. ProductID is
            // its only required column.
            DataTable dataTable533 = ds.Tables.Add("TJProduct");
            dataTable533.Columns.Add("ProductID", typeof(int));
            dataTable533.Columns["ProductID"].AllowDBNull = false;
            // ProductID is caller-assigned. RootProductID refers back into this same table.
            dataTable533.Columns["ProductID"].ReadOnly = false;
            dataTable533.Columns.Add("RootProductID", typeof(int));
            // RootProductID is nullable. A null passes the self-referencing RootProductIDTJProduct
            // check, so rows without a root are allowed.
            dataTable533.Columns["RootProductID"].AllowDBNull = true;
            dataTable533.Columns["RootProductID"].ReadOnly = false;
            // ProductLabel, Series and ProductSKU are optional and not unique. Two products may
            // share a SKU, or have none.
            dataTable533.Columns.Add("ProductLabel", typeof(string));
            dataTable533.Columns["ProductLabel"].AllowDBNull = true;
            dataTable533.Columns["ProductLabel"].ReadOnly = false;
            dataTable533.Columns["ProductLabel"].MaxLength = 255;
            dataTable533.Columns.Add("Series", typeof(string));
            dataTable533.Columns["Series"].AllowDBNull = true;
            dataTable533.Columns["Series"].ReadOnly = false;
            dataTable533.Columns["Series"].MaxLength = 255;
            dataTable533.Columns.Add("ProductSKU", typeof(string));
            dataTable533.Columns["ProductSKU"].AllowDBNull = true;
            dataTable533.Columns["ProductSKU"].ReadOnly = false;
            dataTable533.Columns["ProductSKU"].MaxLength = 255;
            dataTable533.Columns.Add("ProductGroupingID", typeof(int));
            dataTable533.Columns["ProductGroupingID"].AllowDBNull = true;
            dataTable533.Columns["ProductGroupingID"].ReadOnly = false;
            // ProductWeight, ProductDepth and Width below are optional decimals with no unit or
            // range rule.
            dataTable533.Columns.Add("ProductWeight", typeof(decimal));
            dataTable533.Columns["ProductWeight"].AllowDBNull = true;
            dataTable533.Columns["ProductWeight"].ReadOnly = false;
            dataTable533.Columns.Add("ProductDepth", typeof(decimal));
            dataTable533.Columns["ProductDepth"].AllowDBNull = true;
            dataTable533.Columns["ProductDepth"].ReadOnly = false;
            dataTable533.Columns.Add("LastMaintUser", typeof(string));
            dataTable533.Columns["LastMaintUser"].AllowDBNull = true;
            dataTable533.Columns["LastMaintUser"].ReadOnly = false;
            dataTable533.Columns["LastMaintUser"].MaxLength = 50;
            dataTable533.Columns.Add("LastMaintDateTime", typeof(DateTime));
            dataTable533.Columns["LastMaintDateTime"].AllowDBNull = true;
            dataTable533.Columns["LastMaintDateTime"].ReadOnly = false;
            dataTable533.Columns.Add("Width", typeof(decimal));
            dataTable533.Columns["Width"].AllowDBNull = true;
            dataTable533.Columns["Width"].ReadOnly = false;
            // ProductStatusID is a byte, so it holds values from 0 to 255. Assigning 256 throws an
            // ArgumentException, because the value cannot be stored in the column's type.
            dataTable533.Columns.Add("ProductStatusID", typeof(byte));
            dataTable533.Columns["ProductStatusID"].AllowDBNull = true;
            dataTable533.Columns["ProductStatusID"].ReadOnly = false;
            DataTable dataTable550 = dataTable533;
            dataTable550.PrimaryKey = new DataColumn[] {
                    dataTable533.Columns["ProductID"]};
            // TJProductItem has three optional parents, TJProduct, Precision and UnitOfMeasure,
            // and is itself the parent of CutPattern. A null in any parent column skips that
            // check. An item named by a cut pattern cannot be deleted.
            DataTable dataTable551 = ds.Tables.Add("TJProductItem");
            dataTable551.Columns.Add("ProductItemID", typeof(int));
            dataTable551.Columns["ProductItemID"].AllowDBNull = false;
            dataTable551.Columns["ProductItemID"].ReadOnly = true;
            dataTable551.Columns.Add("ProductID", typeof(int));
            // ProductID is nullable here, so a product item may exist without a TJProduct parent.
            dataTable551.Columns["ProductID"].AllowDBNull = true;
            dataTable551.Columns["ProductID"].ReadOnly = false;
            // IsSelected is optional, so it may be true, false or DBNull. The same holds for
            // NonTJProductItem.IsSelected.
            dataTable551.Columns.Add("IsSelected", typeof(bool));
            dataTable551.Columns["IsSelected"].AllowDBNull = true;
            dataTable551.Columns["IsSelected"].ReadOnly = false;
            dataTable551.Columns.Add("InStock", typeof(int));
            dataTable551.Columns["InStock"].AllowDBNull = true;
            dataTable551.Columns["InStock"].ReadOnly = false;
            dataTable551.Columns.Add("Allocated", typeof(int));
            dataTable551.Columns["Allocated"].AllowDBNull = true;
            dataTable551.Columns["Allocated"].ReadOnly = false;
            dataTable551.Columns.Add("TargetLevel", typeof(int));
            dataTable551.Columns["TargetLevel"].AllowDBNull = true;
            dataTable551.Columns["TargetLevel"].ReadOnly = false;
            dataTable551.Columns.Add("OrderTo", typeof(int));
            dataTable551.Columns["OrderTo"].AllowDBNull = true;
            dataTable551.Columns["OrderTo"].ReadOnly = false;
            dataTable551.Columns.Add("Length", typeof(decimal));
            dataTable551.Columns["Length"].AllowDBNull = true;
            dataTable551.Columns["Length"].ReadOnly = false;
            // UnitOfMeasureID and PrecisionID are text references into UnitOfMeasure and
            // Precision. Their 50-character limits equal those of the parent keys, so any stored
            // parent key fits here.
            dataTable551.Columns.Add("UnitOfMeasureID", typeof(string));
            dataTable551.Columns["UnitOfMeasureID"].AllowDBNull = true;
            dataTable551.Columns["UnitOfMeasureID"].ReadOnly = false;
            dataTable551.Columns["UnitOfMeasureID"].MaxLength = 50;
            dataTable551.Columns.Add("PrecisionID", typeof(string));
            dataTable551.Columns["PrecisionID"].AllowDBNull = true;
            dataTable551.Columns["PrecisionID"].ReadOnly = false;
            dataTable551.Columns["PrecisionID"].MaxLength = 50;
            dataTable551.Columns.Add("Location", typeof(string));
            dataTable551.Columns["Location"].AllowDBNull = true;
            dataTable551.Columns["Location"].ReadOnly = false;
            dataTable551.Columns["Location"].MaxLength = 50;
            dataTable551.Columns.Add("Version", typeof(int));
            // Version is nullable in TJProductItem, while most other Version columns are required.
            dataTable551.Columns["Version"].AllowDBNull = true;
            dataTable551.Columns["Version"].ReadOnly = false;
            DataTable dataTable570 = dataTable551;
            dataTable570.PrimaryKey = new DataColumn[] {
                    dataTable551.Columns["ProductItemID"]};
            dataTable551.PrimaryKey[0].AutoIncrement = true;
            dataTable551.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable551.PrimaryKey[0].AutoIncrementStep = -1L;
            // UnitOfMeasure is the parent of TJProductItem.UnitOfMeasureID only. A unit in use
            // there can be neither deleted nor re-keyed. UOMDescription is optional.
            DataTable dataTable571 = ds.Tables.Add("UnitOfMeasure");
            // UnitOfMeasureID is a caller-supplied string key and is matched without regard to
            // case.
            dataTable571.Columns.Add("UnitOfMeasureID", typeof(string));
            dataTable571.Columns["UnitOfMeasureID"].AllowDBNull = false;
            dataTable571.Columns["UnitOfMeasureID"].ReadOnly = false;
            dataTable571.Columns["UnitOfMeasureID"].MaxLength = 50;
            dataTable571.Columns.Add("UOMDescription", typeof(string));
            dataTable571.Columns["UOMDescription"].AllowDBNull = true;
            dataTable571.Columns["UOMDescription"].ReadOnly = false;
            dataTable571.Columns["UOMDescription"].MaxLength = 50;
            DataTable dataTable574 = dataTable571;
            dataTable574.PrimaryKey = new DataColumn[] {
                    dataTable571.Columns["UnitOfMeasureID"]};
            // User is the parent in five relations: ContactInformation, Lock, PermissionGroup,
            // UserPermissionGroupAssignment and UserRoleAssignment. None of them cascades deletes.
            // Removing a user therefore requires first removing every row in those tables that
            // names it.
            DataTable dataTable575 = ds.Tables.Add("User");
            dataTable575.Columns.Add("UserID", typeof(int));
            dataTable575.Columns["UserID"].AllowDBNull = false;
            dataTable575.Columns["UserID"].ReadOnly = true;
            // UserName is required but not unique, so two users may share a name. With
            // case-insensitive comparison, a Select filter on it matches either case.
            dataTable575.Columns.Add("UserName", typeof(string));
            dataTable575.Columns["UserName"].AllowDBNull = false;
            dataTable575.Columns["UserName"].ReadOnly = false;
            // UserName may hold at most 20 characters. A longer name throws on assignment.
            dataTable575.Columns["UserName"].MaxLength = 20;
            dataTable575.Columns.Add("Password", typeof(string));
            dataTable575.Columns["Password"].AllowDBNull = false;
            dataTable575.Columns["Password"].ReadOnly = false;
            dataTable575.Columns["Password"].MaxLength = 100;
            // IsActive is required and has no default, so a new user row must say true or false
            // explicitly.
            dataTable575.Columns.Add("IsActive", typeof(bool));
            dataTable575.Columns["IsActive"].AllowDBNull = false;
            dataTable575.Columns["IsActive"].ReadOnly = false;
            // FirstName, LastName and DisplayName are independent optional texts. The DataSet does
            // not build DisplayName from the other two.
            dataTable575.Columns.Add("FirstName", typeof(string));
            dataTable575.Columns["FirstName"].AllowDBNull = true;
            dataTable575.Columns["FirstName"].ReadOnly = false;
            dataTable575.Columns["FirstName"].MaxLength = 100;
            dataTable575.Columns.Add("LastName", typeof(string));
            dataTable575.Columns["LastName"].AllowDBNull = true;
            dataTable575.Columns["LastName"].ReadOnly = false;
            dataTable575.Columns["LastName"].MaxLength = 100;
            dataTable575.Columns.Add("DisplayName", typeof(string));
            dataTable575.Columns["DisplayName"].AllowDBNull = true;
            dataTable575.Columns["DisplayName"].ReadOnly = false;
            // 202 is the sum of FirstName's 100 characters, LastName's 100 characters, and 2 more.
            dataTable575.Columns["DisplayName"].MaxLength = 202;
            dataTable575.Columns.Add("Initials", typeof(string));
            dataTable575.Columns["Initials"].AllowDBNull = true;
            dataTable575.Columns["Initials"].ReadOnly = false;
            dataTable575.Columns["Initials"].MaxLength = 50;
            // UserConfig has no MaxLength set, so it keeps the default of -1 and accepts text of
            // any length.
            dataTable575.Columns.Add("UserConfig", typeof(string));
            dataTable575.Columns["UserConfig"].AllowDBNull = true;
            DataTable dataTable588 = dataTable575;
            dataTable588.PrimaryKey = new DataColumn[] {
                    dataTable575.Columns["UserID"]};
            dataTable575.PrimaryKey[0].AutoIncrement = true;
            dataTable575.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable575.PrimaryKey[0].AutoIncrementStep = -1L;
            // Each row links an existing User to an existing PermissionGroup. The pair is not
            // unique, so the same user may be assigned to the same group twice.
            DataTable dataTable589 = ds.Tables.Add("UserPermissionGroupAssignment");
            dataTable589.Columns.Add("UserPermissionGroupAssignmentID", typeof(int));
            dataTable589.Columns["UserPermissionGroupAssignmentID"].AllowDBNull = false;
            dataTable589.Columns["UserPermissionGroupAssignmentID"].ReadOnly = true;
            dataTable589.Columns.Add("UserID", typeof(int));
            dataTable589.Columns["UserID"].AllowDBNull = false;
            dataTable589.Columns["UserID"].ReadOnly = false;
            dataTable589.Columns.Add("PermissionGroupID", typeof(int));
            dataTable589.Columns["PermissionGroupID"].AllowDBNull = false;
            dataTable589.Columns["PermissionGroupID"].ReadOnly = false;
            DataTable dataTable592 = dataTable589;
            dataTable592.PrimaryKey = new DataColumn[] {
                    dataTable589.Columns["UserPermissionGroupAssignmentID"]};
            dataTable589.PrimaryKey[0].AutoIncrement = true;
            dataTable589.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable589.PrimaryKey[0].AutoIncrementStep = -1L;
            // UserRoleAssignment links an existing User to an existing Role. Like
            // PermissionGroupRoleAssignment, it carries four required permission flags.
            DataTable dataTable593 = ds.Tables.Add("UserRoleAssignment");
            dataTable593.Columns.Add("UserRoleAssignmentID", typeof(int));
            dataTable593.Columns["UserRoleAssignmentID"].AllowDBNull = false;
            dataTable593.Columns["UserRoleAssignmentID"].ReadOnly = true;
            dataTable593.Columns.Add("UserID", typeof(int));
            dataTable593.Columns["UserID"].AllowDBNull = false;
            dataTable593.Columns["UserID"].ReadOnly = false;
            dataTable593.Columns.Add("RoleID", typeof(int));
            dataTable593.Columns["RoleID"].AllowDBNull = false;
            dataTable593.Columns["RoleID"].ReadOnly = false;
            dataTable593.Columns.Add("PermissionRead", typeof(bool));
            dataTable593.Columns["PermissionRead"].AllowDBNull = false;
            dataTable593.Columns["PermissionRead"].ReadOnly = false;
            dataTable593.Columns.Add("PermissionCreate", typeof(bool));
            dataTable593.Columns["PermissionCreate"].AllowDBNull = false;
            dataTable593.Columns["PermissionCreate"].ReadOnly = false;
            // This column is spelled "PersmissionUpdate" and must be looked up with that exact
            // spelling. The matching column in PermissionGroupRoleAssignment is named
            // "PermissionUpdate".
            dataTable593.Columns.Add("PersmissionUpdate", typeof(bool));
            dataTable593.Columns["PersmissionUpdate"].AllowDBNull = false;
            dataTable593.Columns["PersmissionUpdate"].ReadOnly = false;
            dataTable593.Columns.Add("PermissionDelete", typeof(bool));
            dataTable593.Columns["PermissionDelete"].AllowDBNull = false;
            dataTable593.Columns["PermissionDelete"].ReadOnly = false;
            DataTable dataTable604 = dataTable593;
            dataTable604.PrimaryKey = new DataColumn[] {
                    dataTable593.Columns["UserRoleAssignmentID"]};
            dataTable593.PrimaryKey[0].AutoIncrement = true;
            dataTable593.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable593.PrimaryKey[0].AutoIncrementStep = -1L;
            // Workflow is the parent of ProcessToWorkflowAssignment and
            // WorkflowJobGroupToWorkflowJobTypeAssignment. A workflow named from either table
            // cannot be deleted. Its description is optional.
            DataTable dataTable605 = ds.Tables.Add("Workflow");
            dataTable605.Columns.Add("WorkflowID", typeof(int));
            dataTable605.Columns["WorkflowID"].AllowDBNull = false;
            dataTable605.Columns["WorkflowID"].ReadOnly = true;
            dataTable605.Columns.Add("WorkflowDescription", typeof(string));
            dataTable605.Columns["WorkflowDescription"].AllowDBNull = true;
            dataTable605.Columns["WorkflowDescription"].ReadOnly = false;
            dataTable605.Columns["WorkflowDescription"].MaxLength = 256;
            DataTable dataTable608 = dataTable605;
            dataTable608.PrimaryKey = new DataColumn[] {
                    dataTable605.Columns["WorkflowID"]};
            dataTable605.PrimaryKey[0].AutoIncrement = true;
            dataTable605.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable605.PrimaryKey[0].AutoIncrementStep = -1L;
            // WorkflowJobGroup is the parent of both WorkflowJobGroupTo... link tables below. Its
            // name is required but not unique.
            DataTable dataTable609 = ds.Tables.Add("WorkflowJobGroup");
            dataTable609.Columns.Add("WorkflowJobGroupID", typeof(int));
            dataTable609.Columns["WorkflowJobGroupID"].AllowDBNull = false;
            dataTable609.Columns["WorkflowJobGroupID"].ReadOnly = true;
            dataTable609.Columns.Add("WorkflowJobGroupName", typeof(string));
            dataTable609.Columns["WorkflowJobGroupName"].AllowDBNull = false;
            dataTable609.Columns["WorkflowJobGroupName"].ReadOnly = false;
            dataTable609.Columns["WorkflowJobGroupName"].MaxLength = 128;
            DataTable dataTable612 = dataTable609;
            dataTable612.PrimaryKey = new DataColumn[] {
                    dataTable609.Columns["WorkflowJobGroupID"]};
            dataTable609.PrimaryKey[0].AutoIncrement = true;
            dataTable609.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable609.PrimaryKey[0].AutoIncrementStep = -1L;
            // Each row joins an existing WorkflowJobGroup to an existing JobLocation.
            // JobToWorkflowAssignment may optionally name its key, and then the row cannot be
            // deleted.
            DataTable dataTable613 = ds.Tables.Add("WorkflowJobGroupToJobLocationAssignment");
            dataTable613.Columns.Add("WorkflowJobGroupToJobLocationAssignmentID", typeof(int));
            dataTable613.Columns["WorkflowJobGroupToJobLocationAssignmentID"].AllowDBNull = false;
            dataTable613.Columns["WorkflowJobGroupToJobLocationAssignmentID"].ReadOnly = true;
            dataTable613.Columns.Add("WorkflowJobGroupID", typeof(int));
            dataTable613.Columns["WorkflowJobGroupID"].AllowDBNull = false;
            dataTable613.Columns["WorkflowJobGroupID"].ReadOnly = false;
            dataTable613.Columns.Add("JobLocationID", typeof(int));
            dataTable613.Columns["JobLocationID"].AllowDBNull = false;
            dataTable613.Columns["JobLocationID"].ReadOnly = false;
            DataTable dataTable618 = dataTable613;
            dataTable618.PrimaryKey = new DataColumn[] {
                    dataTable613.Columns["WorkflowJobGroupToJobLocationAssignmentID"]};
            dataTable613.PrimaryKey[0].AutoIncrement = true;
            dataTable613.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable613.PrimaryKey[0].AutoIncrementStep = -1L;
            // This link has three required parents: WorkflowJobGroup, WorkflowJobType and
            // Workflow. JobToWorkflowAssignment refers to its key as a required column. Nothing
            // makes the group, type and workflow combination unique.
            DataTable dataTable619 = ds.Tables.Add("WorkflowJobGroupToWorkflowJobTypeAssignment");
            dataTable619.Columns.Add("WorkflowJobGroupToWorkflowJobTypeAssignmentID", typeof(int));
            dataTable619.Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"].AllowDBNull = false;
            dataTable619.Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"].ReadOnly = true;
            dataTable619.Columns.Add("WorkflowJobGroupID", typeof(int));
            dataTable619.Columns["WorkflowJobGroupID"].AllowDBNull = false;
            dataTable619.Columns["WorkflowJobGroupID"].ReadOnly = false;
            dataTable619.Columns.Add("WorkflowJobTypeID", typeof(int));
            dataTable619.Columns["WorkflowJobTypeID"].AllowDBNull = false;
            dataTable619.Columns["WorkflowJobTypeID"].ReadOnly = false;
            dataTable619.Columns.Add("WorkflowID", typeof(int));
            dataTable619.Columns["WorkflowID"].AllowDBNull = false;
            dataTable619.Columns["WorkflowID"].ReadOnly = false;
            DataTable dataTable624 = dataTable619;
            dataTable624.PrimaryKey = new DataColumn[] {
                    dataTable619.Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"]};
            dataTable619.PrimaryKey[0].AutoIncrement = true;
            dataTable619.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable619.PrimaryKey[0].AutoIncrementStep = -1L;
            // WorkflowJobType is the parent of
            // WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowJobTypeID only. Its name is
            // required but not unique.
            DataTable dataTable625 = ds.Tables.Add("WorkflowJobType");
            dataTable625.Columns.Add("WorkflowJobTypeID", typeof(int));
            dataTable625.Columns["WorkflowJobTypeID"].AllowDBNull = false;
            dataTable625.Columns["WorkflowJobTypeID"].ReadOnly = true;
            dataTable625.Columns.Add("WorkflowJobTypeName", typeof(string));
            dataTable625.Columns["WorkflowJobTypeName"].AllowDBNull = false;
            dataTable625.Columns["WorkflowJobTypeName"].ReadOnly = false;
            dataTable625.Columns["WorkflowJobTypeName"].MaxLength = 128;
            DataTable dataTable628 = dataTable625;
            dataTable628.PrimaryKey = new DataColumn[] {
                    dataTable625.Columns["WorkflowJobTypeID"]};
            dataTable625.PrimaryKey[0].AutoIncrement = true;
            dataTable625.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable625.PrimaryKey[0].AutoIncrementStep = -1L;
            // WorkOrder is a child of ProductionRun and the parent of Cart,
            // BatchedMaterialListDetail and DropStaging. None of these relations cascades, so a
            // work order can be deleted only after all such rows are gone.
            DataTable dataTable629 = ds.Tables.Add("WorkOrder");
            dataTable629.Columns.Add("WorkOrderID", typeof(int));
            dataTable629.Columns["WorkOrderID"].AllowDBNull = false;
            // WorkOrderID is caller-assigned. Cart, BatchedMaterialListDetail and DropStaging
            // reference it.
            dataTable629.Columns["WorkOrderID"].ReadOnly = false;
            // ProductionRunID is required, so each work order must be added after its
            // ProductionRun.
            dataTable629.Columns.Add("ProductionRunID", typeof(int));
            dataTable629.Columns["ProductionRunID"].AllowDBNull = false;
            dataTable629.Columns["ProductionRunID"].ReadOnly = false;
            dataTable629.Columns.Add("WorkOrderName", typeof(string));
            dataTable629.Columns["WorkOrderName"].AllowDBNull = true;
            dataTable629.Columns["WorkOrderName"].ReadOnly = false;
            dataTable629.Columns["WorkOrderName"].MaxLength = 128;
            dataTable629.Columns.Add("Creator", typeof(string));
            dataTable629.Columns["Creator"].AllowDBNull = true;
            dataTable629.Columns["Creator"].ReadOnly = false;
            dataTable629.Columns["Creator"].MaxLength = 50;
            dataTable629.Columns.Add("CreationDateTime", typeof(DateTime));
            dataTable629.Columns["CreationDateTime"].AllowDBNull = true;
            dataTable629.Columns["CreationDateTime"].ReadOnly = false;
            dataTable629.Columns.Add("ProductionDateTime", typeof(DateTime));
            dataTable629.Columns["ProductionDateTime"].AllowDBNull = true;
            dataTable629.Columns["ProductionDateTime"].ReadOnly = false;
            // The work order dates are all optional. Nothing checks their order, for example that
            // delivery comes after production.
            dataTable629.Columns.Add("DeliveryDateTime", typeof(DateTime));
            dataTable629.Columns["DeliveryDateTime"].AllowDBNull = true;
            dataTable629.Columns["DeliveryDateTime"].ReadOnly = false;
            dataTable629.Columns.Add("LastMaintUser", typeof(string));
            dataTable629.Columns["LastMaintUser"].AllowDBNull = true;
            dataTable629.Columns["LastMaintUser"].ReadOnly = false;
            // LastMaintUser allows 128 characters here but only 50 in MaterialList,
            // ProductGrouping, Project, Site and TJProduct. A value valid here may therefore be
            // rejected there.
            dataTable629.Columns["LastMaintUser"].MaxLength = 128;
            dataTable629.Columns.Add("LastMaintDate", typeof(DateTime));
            dataTable629.Columns["LastMaintDate"].AllowDBNull = true;
            dataTable629.Columns["LastMaintDate"].ReadOnly = false;
            dataTable629.Columns.Add("Status", typeof(string));
            dataTable629.Columns["Status"].AllowDBNull = true;
            dataTable629.Columns["Status"].ReadOnly = false;
            dataTable629.Columns["Status"].MaxLength = 50;
            DataTable dataTable646 = dataTable629;
            dataTable646.PrimaryKey = new DataColumn[] {
                    dataTable629.Columns["WorkOrderID"]};
            DataTable dataTable647 = ds.Tables.Add("WorkOrderSeq");
            dataTable647.Columns.Add("sequence", typeof(int));
            dataTable647.Columns["sequence"].AllowDBNull = false;
            dataTable647.Columns["sequence"].ReadOnly = true;
            dataTable647.Columns.Add("DummyName", typeof(string));
            dataTable647.Columns["DummyName"].AllowDBNull = true;
            dataTable647.Columns["DummyName"].ReadOnly = false;
            dataTable647.Columns["DummyName"].MaxLength = 4;
            DataTable dataTable650 = dataTable647;
            dataTable650.PrimaryKey = new DataColumn[] {
                    dataTable647.Columns["sequence"]};
            dataTable647.PrimaryKey[0].AutoIncrement = true;
            dataTable647.PrimaryKey[0].AutoIncrementSeed = -1000000L;
            dataTable647.PrimaryKey[0].AutoIncrementStep = -1L;
            // Relations come after all tables. Each Add call with createConstraints set to true
            // also adds a ForeignKeyConstraint on the child column. The parent column is already
            // unique as a primary key, so no second UniqueConstraint is added for it.
            DataRelationCollection dataRelationCollection0 = ds.Relations;
            // Across all relations below, UpdateRule is Cascade exactly when the parent key is a
            // read-only auto-increment column, and None when the parent key is caller-assigned.
            // DeleteRule is None everywhere except in three relations: MaterialList to
            // MaterialListDetail, and MaterialListDetail to CutOperation and to MarkOperation.
            string string0 = "AuthorizationTypeIDAuthorizationPermissionsMap";
            // Each relation is named after its child column followed by its child table. The same
            // string is used again in the rule lines. DataRelationCollection returns null for an
            // unknown name, so a mismatched copy makes the following line throw.
            DataColumn[] dataColumn59 = new DataColumn[1];
            // Every relation here uses one-column arrays, so each foreign key is a single column
            // matched against a single parent key.
            dataColumn59[0] = ds.Tables["AuthorizationType"].Columns["AuthorizationTypeID"];
            // dataColumn60 is the same array object as dataColumn59, not a copy. Each later
            // relation repeats this aliasing with its own variables.
            DataColumn[] dataColumn60 = dataColumn59;
            DataColumn[] dataColumn61 = new DataColumn[1];
            // The rule lines after each Add rely on the true argument passed to Add. Only then
            // does the relation get a ChildKeyConstraint on which DeleteRule and UpdateRule can be
            // set.
            dataColumn61[0] = ds.Tables["AuthorizationPermissionsMap"].Columns["AuthorizationTypeID"];
            // The parent and child key columns must have the same data type. A type mismatch makes
            // Add throw, which NewDataSet reports as an invalid DataSet.
            dataRelationCollection0.Add(string0, dataColumn60, dataColumn61, true);
            // DeleteRule None means deleting an AuthorizationType row that still has map rows
            // throws while constraints are enforced. The children must be removed first.
            ds.Relations["AuthorizationTypeIDAuthorizationPermissionsMap"].ChildKeyConstraint.DeleteRule = Rule.None;
            // UpdateRule Cascade means a change to the parent key is copied into the child rows.
            ds.Relations["AuthorizationTypeIDAuthorizationPermissionsMap"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection1 = ds.Relations;
            // With this relation and the one above, an AuthorizationPermissionsMap row can be
            // added only after both its Role and its AuthorizationType exist.
            string string1 = "RoleIDAuthorizationPermissionsMap";
            DataColumn[] dataColumn62 = new DataColumn[1];
            dataColumn62[0] = ds.Tables["Role"].Columns["RoleID"];
            DataColumn[] dataColumn63 = dataColumn62;
            DataColumn[] dataColumn64 = new DataColumn[1];
            dataColumn64[0] = ds.Tables["AuthorizationPermissionsMap"].Columns["RoleID"];
            dataRelationCollection1.Add(string1, dataColumn63, dataColumn64, true);
            ds.Relations["RoleIDAuthorizationPermissionsMap"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["RoleIDAuthorizationPermissionsMap"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection2 = ds.Relations;
            // BatchedMaterialListDetail.MaterialListDetailID is required, so this relation checks
            // every batched row. Unlike CutOperation, no null value escapes the check.
            string string2 = "MaterialListDetailIDBatchedMaterialListDetail";
            DataColumn[] dataColumn65 = new DataColumn[1];
            dataColumn65[0] = ds.Tables["MaterialListDetail"].Columns["MaterialListDetailID"];
            DataColumn[] dataColumn66 = dataColumn65;
            DataColumn[] dataColumn67 = new DataColumn[1];
            dataColumn67[0] = ds.Tables["BatchedMaterialListDetail"].Columns["MaterialListDetailID"];
            dataRelationCollection2.Add(string2, dataColumn66, dataColumn67, true);
            // With both rules set to None, a detail row cannot be deleted, and its key cannot be
            // changed, while batched rows still refer to it.
            ds.Relations["MaterialListDetailIDBatchedMaterialListDetail"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["MaterialListDetailIDBatchedMaterialListDetail"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection3 = ds.Relations;
            // This relation and the next two give WorkOrder three child tables. All three block
            // both deleting and re-keying a work order that they reference.
            string string3 = "WorkOrderIDBatchedMaterialListDetail";
            DataColumn[] dataColumn68 = new DataColumn[1];
            dataColumn68[0] = ds.Tables["WorkOrder"].Columns["WorkOrderID"];
            DataColumn[] dataColumn69 = dataColumn68;
            DataColumn[] dataColumn70 = new DataColumn[1];
            dataColumn70[0] = ds.Tables["BatchedMaterialListDetail"].Columns["WorkOrderID"];
            dataRelationCollection3.Add(string3, dataColumn69, dataColumn70, true);
            ds.Relations["WorkOrderIDBatchedMaterialListDetail"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkOrderIDBatchedMaterialListDetail"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection4 = ds.Relations;
            // Cart.WorkOrderID is required, so every cart must be added after its work order.
            string string4 = "WorkOrderIDCart";
            DataColumn[] dataColumn71 = new DataColumn[1];
            dataColumn71[0] = ds.Tables["WorkOrder"].Columns["WorkOrderID"];
            DataColumn[] dataColumn72 = dataColumn71;
            DataColumn[] dataColumn73 = new DataColumn[1];
            dataColumn73[0] = ds.Tables["Cart"].Columns["WorkOrderID"];
            dataRelationCollection4.Add(string4, dataColumn72, dataColumn73, true);
            ds.Relations["WorkOrderIDCart"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkOrderIDCart"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection5 = ds.Relations;
            // For example, with constraints enforced, suppose a ConcreteJobToProcessAssignment row
            // has JobToWorkflowAssignmentID -1000000. Deleting JobToWorkflowAssignment row
            // -1000000 then throws, because DeleteRule is None.
            string string5 = "JobToWorkflowAssignmentIDConcreteJobToProcessAssignment";
            DataColumn[] dataColumn74 = new DataColumn[1];
            dataColumn74[0] = ds.Tables["JobToWorkflowAssignment"].Columns["JobToWorkflowAssignmentID"];
            DataColumn[] dataColumn75 = dataColumn74;
            DataColumn[] dataColumn76 = new DataColumn[1];
            dataColumn76[0] = ds.Tables["ConcreteJobToProcessAssignment"].Columns["JobToWorkflowAssignmentID"];
            dataRelationCollection5.Add(string5, dataColumn75, dataColumn76, true);
            ds.Relations["JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["JobToWorkflowAssignmentIDConcreteJobToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection6 = ds.Relations;
            // The parent column ProcessStatusID and the child column JobProcessStatusID have
            // different names. The relation matches the column objects it is given, not their
            // names.
            string string6 = "JobProcessStatusIDConcreteJobToProcessAssignment";
            DataColumn[] dataColumn77 = new DataColumn[1];
            dataColumn77[0] = ds.Tables["ProcessStatus"].Columns["ProcessStatusID"];
            DataColumn[] dataColumn78 = dataColumn77;
            DataColumn[] dataColumn79 = new DataColumn[1];
            dataColumn79[0] = ds.Tables["ConcreteJobToProcessAssignment"].Columns["JobProcessStatusID"];
            dataRelationCollection6.Add(string6, dataColumn78, dataColumn79, true);
            ds.Relations["JobProcessStatusIDConcreteJobToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["JobProcessStatusIDConcreteJobToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection7 = ds.Relations;
            // After this relation, a ConcreteJobToProcessAssignment row can be added only when its
            // JobToWorkflowAssignment, ProcessStatus and ProcessToWorkflowAssignment rows are all
            // present.
            string string7 = "ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment";
            DataColumn[] dataColumn80 = new DataColumn[1];
            dataColumn80[0] = ds.Tables["ProcessToWorkflowAssignment"].Columns["ProcessToWorkflowAssignmentID"];
            DataColumn[] dataColumn81 = dataColumn80;
            DataColumn[] dataColumn82 = new DataColumn[1];
            dataColumn82[0] = ds.Tables["ConcreteJobToProcessAssignment"].Columns["ProcessToWorkflowAssignmentID"];
            dataRelationCollection7.Add(string7, dataColumn81, dataColumn82, true);
            ds.Relations["ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProcessToWorkflowAssignmentIDConcreteJobToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection8 = ds.Relations;
            string string8 = "PredecessorProcessIDConcreteProcessToProcessAssignment";
            DataColumn[] dataColumn83 = new DataColumn[1];
            // The parent of this relation is the ConcreteJobToProcessAssignment key, whose name
            // includes the trailing space. PredecessorProcessID values must match those assignment
            // keys.
            dataColumn83[0] = ds.Tables["ConcreteJobToProcessAssignment"].Columns["ConcreteJobToProcessAssignmentID "];
            DataColumn[] dataColumn84 = dataColumn83;
            DataColumn[] dataColumn85 = new DataColumn[1];
            dataColumn85[0] = ds.Tables["ConcreteProcessToProcessAssignment"].Columns["PredecessorProcessID"];
            dataRelationCollection8.Add(string8, dataColumn84, dataColumn85, true);
            // This relation and the next share one parent column. A ConcreteJobToProcessAssignment
            // row therefore cannot be deleted while it appears on either side of any
            // ConcreteProcessToProcessAssignment row.
            ds.Relations["PredecessorProcessIDConcreteProcessToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["PredecessorProcessIDConcreteProcessToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection9 = ds.Relations;
            string string9 = "SuccessorProcessIDConcreteProcessToProcessAssignment";
            DataColumn[] dataColumn86 = new DataColumn[1];
            // The same parent key, with its trailing space, is used for SuccessorProcessID.
            dataColumn86[0] = ds.Tables["ConcreteJobToProcessAssignment"].Columns["ConcreteJobToProcessAssignmentID "];
            DataColumn[] dataColumn87 = dataColumn86;
            DataColumn[] dataColumn88 = new DataColumn[1];
            dataColumn88[0] = ds.Tables["ConcreteProcessToProcessAssignment"].Columns["SuccessorProcessID"];
            dataRelationCollection9.Add(string9, dataColumn87, dataColumn88, true);
            ds.Relations["SuccessorProcessIDConcreteProcessToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["SuccessorProcessIDConcreteProcessToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection10 = ds.Relations;
            // A user's contact rows block deleting that user until they are removed.
            string string10 = "UserIDContactInformation";
            DataColumn[] dataColumn89 = new DataColumn[1];
            dataColumn89[0] = ds.Tables["User"].Columns["UserID"];
            DataColumn[] dataColumn90 = dataColumn89;
            DataColumn[] dataColumn91 = new DataColumn[1];
            dataColumn91[0] = ds.Tables["ContactInformation"].Columns["UserID"];
            dataRelationCollection10.Add(string10, dataColumn90, dataColumn91, true);
            ds.Relations["UserIDContactInformation"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["UserIDContactInformation"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection11 = ds.Relations;
            // CutOperation.MaterialListDetailID is nullable. A cut operation with no detail is a
            // child of no detail row, so this relation's cascading delete never reaches it.
            string string11 = "MaterialListDetailIDCutOperation";
            DataColumn[] dataColumn92 = new DataColumn[1];
            dataColumn92[0] = ds.Tables["MaterialListDetail"].Columns["MaterialListDetailID"];
            DataColumn[] dataColumn93 = dataColumn92;
            DataColumn[] dataColumn94 = new DataColumn[1];
            dataColumn94[0] = ds.Tables["CutOperation"].Columns["MaterialListDetailID"];
            dataRelationCollection11.Add(string11, dataColumn93, dataColumn94, true);
            // Deleting a MaterialListDetail row also deletes its CutOperation rows. Changing the
            // detail key is blocked while operations refer to it.
            ds.Relations["MaterialListDetailIDCutOperation"].ChildKeyConstraint.DeleteRule = Rule.Cascade;
            ds.Relations["MaterialListDetailIDCutOperation"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection12 = ds.Relations;
            // CutPattern.ProductItemID is required, so each pattern must be added after its
            // TJProductItem. An item that still has patterns cannot be deleted.
            string string12 = "ProductItemIDCutPattern";
            DataColumn[] dataColumn95 = new DataColumn[1];
            dataColumn95[0] = ds.Tables["TJProductItem"].Columns["ProductItemID"];
            DataColumn[] dataColumn96 = dataColumn95;
            DataColumn[] dataColumn97 = new DataColumn[1];
            dataColumn97[0] = ds.Tables["CutPattern"].Columns["ProductItemID"];
            dataRelationCollection12.Add(string12, dataColumn96, dataColumn97, true);
            ds.Relations["ProductItemIDCutPattern"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductItemIDCutPattern"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection13 = ds.Relations;
            // This relation does not cascade, so a cut pattern that has pieces cannot be deleted;
            // its CutPiece rows must be deleted first.
            string string13 = "CutPatternIDCutPiece";
            DataColumn[] dataColumn98 = new DataColumn[1];
            dataColumn98[0] = ds.Tables["CutPattern"].Columns["CutPatternID"];
            DataColumn[] dataColumn99 = dataColumn98;
            DataColumn[] dataColumn100 = new DataColumn[1];
            dataColumn100[0] = ds.Tables["CutPiece"].Columns["CutPatternID"];
            dataRelationCollection13.Add(string13, dataColumn99, dataColumn100, true);
            ds.Relations["CutPatternIDCutPiece"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["CutPatternIDCutPiece"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection14 = ds.Relations;
            // CutPiece.MaterialListDetailID is required, unlike the nullable detail column of
            // CutOperation and MarkOperation, so every cut piece is bound to a detail row.
            string string14 = "MaterialListDetailIDCutPiece";
            DataColumn[] dataColumn101 = new DataColumn[1];
            dataColumn101[0] = ds.Tables["MaterialListDetail"].Columns["MaterialListDetailID"];
            DataColumn[] dataColumn102 = dataColumn101;
            DataColumn[] dataColumn103 = new DataColumn[1];
            dataColumn103[0] = ds.Tables["CutPiece"].Columns["MaterialListDetailID"];
            dataRelationCollection14.Add(string14, dataColumn102, dataColumn103, true);
            // CutPiece rows have no cascade. A detail row that still has cut pieces cannot be
            // deleted, even though its cut and mark operations would cascade.
            ds.Relations["MaterialListDetailIDCutPiece"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["MaterialListDetailIDCutPiece"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection15 = ds.Relations;
            // DropStaging.ProductID is an int matched against TJProduct.ProductID. A product with
            // staged drops cannot be deleted or re-keyed.
            string string15 = "ProductIDDropStaging";
            DataColumn[] dataColumn104 = new DataColumn[1];
            dataColumn104[0] = ds.Tables["TJProduct"].Columns["ProductID"];
            DataColumn[] dataColumn105 = dataColumn104;
            DataColumn[] dataColumn106 = new DataColumn[1];
            dataColumn106[0] = ds.Tables["DropStaging"].Columns["ProductID"];
            dataRelationCollection15.Add(string15, dataColumn105, dataColumn106, true);
            ds.Relations["ProductIDDropStaging"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductIDDropStaging"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection16 = ds.Relations;
            // With this relation, a DropStaging row can be added only after both its TJProduct and
            // its WorkOrder exist.
            string string16 = "WorkOrderIDDropStaging";
            DataColumn[] dataColumn107 = new DataColumn[1];
            dataColumn107[0] = ds.Tables["WorkOrder"].Columns["WorkOrderID"];
            DataColumn[] dataColumn108 = dataColumn107;
            DataColumn[] dataColumn109 = new DataColumn[1];
            dataColumn109[0] = ds.Tables["DropStaging"].Columns["WorkOrderID"];
            dataRelationCollection16.Add(string16, dataColumn108, dataColumn109, true);
            ds.Relations["WorkOrderIDDropStaging"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkOrderIDDropStaging"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection17 = ds.Relations;
            // Together with ProductionRunIDWorkOrder at the end, this relation gives ProductionRun
            // two child tables. A run named by either table cannot be deleted.
            string string17 = "ProductionRunIDInventoryStaging";
            DataColumn[] dataColumn110 = new DataColumn[1];
            dataColumn110[0] = ds.Tables["ProductionRun"].Columns["ProductionRunID"];
            DataColumn[] dataColumn111 = dataColumn110;
            DataColumn[] dataColumn112 = new DataColumn[1];
            dataColumn112[0] = ds.Tables["InventoryStaging"].Columns["ProductionRunID"];
            dataRelationCollection17.Add(string17, dataColumn111, dataColumn112, true);
            ds.Relations["ProductionRunIDInventoryStaging"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductionRunIDInventoryStaging"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection18 = ds.Relations;
            string string18 = "JobIDJobToWorkflowAssignment";
            DataColumn[] dataColumn113 = new DataColumn[1];
            // The parent is MaterialList.MaterialListID, so every JobID must be an existing
            // material list ID.
            dataColumn113[0] = ds.Tables["MaterialList"].Columns["MaterialListID"];
            DataColumn[] dataColumn114 = dataColumn113;
            DataColumn[] dataColumn115 = new DataColumn[1];
            dataColumn115[0] = ds.Tables["JobToWorkflowAssignment"].Columns["JobID"];
            dataRelationCollection18.Add(string18, dataColumn114, dataColumn115, true);
            // This relation also stops the MaterialList cascade. A material list still named by
            // any JobToWorkflowAssignment row cannot be deleted, even though its detail rows would
            // cascade.
            ds.Relations["JobIDJobToWorkflowAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["JobIDJobToWorkflowAssignment"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection19 = ds.Relations;
            // JobToWorkflowAssignment rows with a null WorkflowJobGroupToJobLocationAssignmentID
            // are not children of any location assignment, so this relation does not check them.
            string string19 = "WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment";
            DataColumn[] dataColumn116 = new DataColumn[1];
            dataColumn116[0] = ds.Tables["WorkflowJobGroupToJobLocationAssignment"].Columns["WorkflowJobGroupToJobLocationAssignmentID"];
            DataColumn[] dataColumn117 = dataColumn116;
            DataColumn[] dataColumn118 = new DataColumn[1];
            dataColumn118[0] = ds.Tables["JobToWorkflowAssignment"].Columns["WorkflowJobGroupToJobLocationAssignmentID"];
            dataRelationCollection19.Add(string19, dataColumn117, dataColumn118, true);
            ds.Relations["WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkflowJobGroupToJobLocationAssignmentIDJobToWorkflowAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection20 = ds.Relations;
            // This reference is required, so every JobToWorkflowAssignment row must be added after
            // its group-to-job-type assignment.
            string string20 = "WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment";
            DataColumn[] dataColumn119 = new DataColumn[1];
            dataColumn119[0] = ds.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"];
            DataColumn[] dataColumn120 = dataColumn119;
            DataColumn[] dataColumn121 = new DataColumn[1];
            dataColumn121[0] = ds.Tables["JobToWorkflowAssignment"].Columns["WorkflowJobGroupToWorkflowJobTypeAssignmentID"];
            dataRelationCollection20.Add(string20, dataColumn120, dataColumn121, true);
            ds.Relations["WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkflowJobGroupToWorkflowJobTypeAssignmentIDJobToWorkflowAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection21 = ds.Relations;
            // A user who still holds Lock rows cannot be deleted until those locks are removed.
            string string21 = "UserIDLock";
            DataColumn[] dataColumn122 = new DataColumn[1];
            dataColumn122[0] = ds.Tables["User"].Columns["UserID"];
            DataColumn[] dataColumn123 = dataColumn122;
            DataColumn[] dataColumn124 = new DataColumn[1];
            dataColumn124[0] = ds.Tables["Lock"].Columns["UserID"];
            dataRelationCollection21.Add(string21, dataColumn123, dataColumn124, true);
            ds.Relations["UserIDLock"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["UserIDLock"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection22 = ds.Relations;
            // MarkOperation.MaterialListDetailID is nullable too, so only mark operations that
            // name a detail are checked or cascaded.
            string string22 = "MaterialListDetailIDMarkOperation";
            DataColumn[] dataColumn125 = new DataColumn[1];
            dataColumn125[0] = ds.Tables["MaterialListDetail"].Columns["MaterialListDetailID"];
            DataColumn[] dataColumn126 = dataColumn125;
            DataColumn[] dataColumn127 = new DataColumn[1];
            dataColumn127[0] = ds.Tables["MarkOperation"].Columns["MaterialListDetailID"];
            dataRelationCollection22.Add(string22, dataColumn126, dataColumn127, true);
            // Deleting a MaterialListDetail row also deletes its MarkOperation rows, just as it
            // does for CutOperation.
            ds.Relations["MaterialListDetailIDMarkOperation"].ChildKeyConstraint.DeleteRule = Rule.Cascade;
            ds.Relations["MaterialListDetailIDMarkOperation"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection23 = ds.Relations;
            // MaterialList.SiteID is required, so a material list can be added only after its
            // Site. A site that has material lists cannot be deleted, so the MaterialList cascade
            // never starts from a Site delete.
            string string23 = "SiteIDMaterialList";
            DataColumn[] dataColumn128 = new DataColumn[1];
            dataColumn128[0] = ds.Tables["Site"].Columns["SiteID"];
            DataColumn[] dataColumn129 = dataColumn128;
            DataColumn[] dataColumn130 = new DataColumn[1];
            dataColumn130[0] = ds.Tables["MaterialList"].Columns["SiteID"];
            dataRelationCollection23.Add(string23, dataColumn129, dataColumn130, true);
            ds.Relations["SiteIDMaterialList"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["SiteIDMaterialList"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection24 = ds.Relations;
            // Example: MaterialList 5 has detail rows 50 and 51. Deleting it also deletes both
            // detail rows and every CutOperation or MarkOperation row whose MaterialListDetailID
            // is 50 or 51. If a JobToWorkflowAssignment names 5, or a CutPiece or
            // BatchedMaterialListDetail names 50 or 51, the delete throws instead.
            string string24 = "MaterialListIDMaterialListDetail";
            DataColumn[] dataColumn131 = new DataColumn[1];
            dataColumn131[0] = ds.Tables["MaterialList"].Columns["MaterialListID"];
            DataColumn[] dataColumn132 = dataColumn131;
            DataColumn[] dataColumn133 = new DataColumn[1];
            dataColumn133[0] = ds.Tables["MaterialListDetail"].Columns["MaterialListID"];
            dataRelationCollection24.Add(string24, dataColumn132, dataColumn133, true);
            // This is the top of the cascade chain: deleting a MaterialList row removes its
            // details, and through them their cut and mark operations. Any CutPiece or
            // BatchedMaterialListDetail child still blocks the delete.
            ds.Relations["MaterialListIDMaterialListDetail"].ChildKeyConstraint.DeleteRule = Rule.Cascade;
            ds.Relations["MaterialListIDMaterialListDetail"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection25 = ds.Relations;
            // NonTJProduct.ProductGroupingID is nullable, so products without a grouping are not
            // checked by this relation.
            string string25 = "ProductGroupingIDNonTJProduct";
            DataColumn[] dataColumn134 = new DataColumn[1];
            dataColumn134[0] = ds.Tables["ProductGrouping"].Columns["ProductGroupingID"];
            DataColumn[] dataColumn135 = dataColumn134;
            DataColumn[] dataColumn136 = new DataColumn[1];
            dataColumn136[0] = ds.Tables["NonTJProduct"].Columns["ProductGroupingID"];
            dataRelationCollection25.Add(string25, dataColumn135, dataColumn136, true);
            ds.Relations["ProductGroupingIDNonTJProduct"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductGroupingIDNonTJProduct"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection26 = ds.Relations;
            // PermissionGroup.UserID is required, so a group can be added only after its User
            // exists. That user cannot be deleted while the group remains.
            string string26 = "UserIDPermissionGroup";
            DataColumn[] dataColumn137 = new DataColumn[1];
            dataColumn137[0] = ds.Tables["User"].Columns["UserID"];
            DataColumn[] dataColumn138 = dataColumn137;
            DataColumn[] dataColumn139 = new DataColumn[1];
            dataColumn139[0] = ds.Tables["PermissionGroup"].Columns["UserID"];
            dataRelationCollection26.Add(string26, dataColumn138, dataColumn139, true);
            ds.Relations["UserIDPermissionGroup"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["UserIDPermissionGroup"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection27 = ds.Relations;
            // A permission group that has role assignments cannot be deleted until those rows are
            // removed.
            string string27 = "PermissionGroupIDPermissionGroupRoleAssignment";
            DataColumn[] dataColumn140 = new DataColumn[1];
            dataColumn140[0] = ds.Tables["PermissionGroup"].Columns["PermissionGroupID"];
            DataColumn[] dataColumn141 = dataColumn140;
            DataColumn[] dataColumn142 = new DataColumn[1];
            dataColumn142[0] = ds.Tables["PermissionGroupRoleAssignment"].Columns["PermissionGroupID"];
            dataRelationCollection27.Add(string27, dataColumn141, dataColumn142, true);
            ds.Relations["PermissionGroupIDPermissionGroupRoleAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["PermissionGroupIDPermissionGroupRoleAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection28 = ds.Relations;
            // With this relation, PermissionGroupRoleAssignment needs both its PermissionGroup and
            // its Role present before a row can be added.
            string string28 = "RoleIDPermissionGroupRoleAssignment";
            DataColumn[] dataColumn143 = new DataColumn[1];
            dataColumn143[0] = ds.Tables["Role"].Columns["RoleID"];
            DataColumn[] dataColumn144 = dataColumn143;
            DataColumn[] dataColumn145 = new DataColumn[1];
            dataColumn145[0] = ds.Tables["PermissionGroupRoleAssignment"].Columns["RoleID"];
            dataRelationCollection28.Add(string28, dataColumn144, dataColumn145, true);
            ds.Relations["RoleIDPermissionGroupRoleAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["RoleIDPermissionGroupRoleAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection29 = ds.Relations;
            // A process linked into any group cannot be deleted until its
            // ProcessGroupToProcessAssignment rows are removed.
            string string29 = "ProcessIDProcessGroupToProcessAssignment";
            DataColumn[] dataColumn146 = new DataColumn[1];
            dataColumn146[0] = ds.Tables["Process"].Columns["ProcessID"];
            DataColumn[] dataColumn147 = dataColumn146;
            DataColumn[] dataColumn148 = new DataColumn[1];
            dataColumn148[0] = ds.Tables["ProcessGroupToProcessAssignment"].Columns["ProcessID"];
            dataRelationCollection29.Add(string29, dataColumn147, dataColumn148, true);
            ds.Relations["ProcessIDProcessGroupToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProcessIDProcessGroupToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection30 = ds.Relations;
            // Likewise, a process group that has links cannot be deleted while any
            // ProcessGroupToProcessAssignment row names it.
            string string30 = "ProcessGroupIDProcessGroupToProcessAssignment";
            DataColumn[] dataColumn149 = new DataColumn[1];
            dataColumn149[0] = ds.Tables["ProcessGroup"].Columns["ProcessGroupID"];
            DataColumn[] dataColumn150 = dataColumn149;
            DataColumn[] dataColumn151 = new DataColumn[1];
            dataColumn151[0] = ds.Tables["ProcessGroupToProcessAssignment"].Columns["ProcessGroupID"];
            dataRelationCollection30.Add(string30, dataColumn150, dataColumn151, true);
            ds.Relations["ProcessGroupIDProcessGroupToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProcessGroupIDProcessGroupToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection31 = ds.Relations;
            string string31 = "PredecessorProcessIDProcessToProcessAssignment";
            DataColumn[] dataColumn152 = new DataColumn[1];
            // The parent is ProcessToWorkflowAssignment, not Process. PredecessorProcessID and
            // SuccessorProcessID must hold ProcessToWorkflowAssignment keys.
            dataColumn152[0] = ds.Tables["ProcessToWorkflowAssignment"].Columns["ProcessToWorkflowAssignmentID"];
            DataColumn[] dataColumn153 = dataColumn152;
            DataColumn[] dataColumn154 = new DataColumn[1];
            dataColumn154[0] = ds.Tables["ProcessToProcessAssignment"].Columns["PredecessorProcessID"];
            dataRelationCollection31.Add(string31, dataColumn153, dataColumn154, true);
            // Deleting a ProcessToWorkflowAssignment row is refused while any
            // ProcessToProcessAssignment row names it as predecessor. The next relation does the
            // same for successors.
            ds.Relations["PredecessorProcessIDProcessToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["PredecessorProcessIDProcessToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection32 = ds.Relations;
            string string32 = "SuccessorProcessIDProcessToProcessAssignment";
            DataColumn[] dataColumn155 = new DataColumn[1];
            dataColumn155[0] = ds.Tables["ProcessToWorkflowAssignment"].Columns["ProcessToWorkflowAssignmentID"];
            DataColumn[] dataColumn156 = dataColumn155;
            DataColumn[] dataColumn157 = new DataColumn[1];
            dataColumn157[0] = ds.Tables["ProcessToProcessAssignment"].Columns["SuccessorProcessID"];
            dataRelationCollection32.Add(string32, dataColumn156, dataColumn157, true);
            ds.Relations["SuccessorProcessIDProcessToProcessAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["SuccessorProcessIDProcessToProcessAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection33 = ds.Relations;
            // This relation completes a chain: Process and ProcessGroup, then
            // ProcessGroupToProcessAssignment, then ProcessToWorkflowAssignment, then
            // ProcessToProcessAssignment and ConcreteJobToProcessAssignment. Rows must be added
            // down this chain and deleted back up it.
            string string33 = "ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment";
            DataColumn[] dataColumn158 = new DataColumn[1];
            dataColumn158[0] = ds.Tables["ProcessGroupToProcessAssignment"].Columns["ProcessGroupToProcessAssignmentID"];
            DataColumn[] dataColumn159 = dataColumn158;
            DataColumn[] dataColumn160 = new DataColumn[1];
            dataColumn160[0] = ds.Tables["ProcessToWorkflowAssignment"].Columns["ProcessGroupToProcessAssignmentID"];
            dataRelationCollection33.Add(string33, dataColumn159, dataColumn160, true);
            ds.Relations["ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProcessGroupToProcessAssignmentIDProcessToWorkflowAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection34 = ds.Relations;
            // StartingProcessStatusID is matched against ProcessStatus.ProcessStatusID, the same
            // parent key that JobProcessStatusID uses.
            string string34 = "StartingProcessStatusIDProcessToWorkflowAssignment";
            DataColumn[] dataColumn161 = new DataColumn[1];
            dataColumn161[0] = ds.Tables["ProcessStatus"].Columns["ProcessStatusID"];
            DataColumn[] dataColumn162 = dataColumn161;
            DataColumn[] dataColumn163 = new DataColumn[1];
            dataColumn163[0] = ds.Tables["ProcessToWorkflowAssignment"].Columns["StartingProcessStatusID"];
            dataRelationCollection34.Add(string34, dataColumn162, dataColumn163, true);
            ds.Relations["StartingProcessStatusIDProcessToWorkflowAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["StartingProcessStatusIDProcessToWorkflowAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection35 = ds.Relations;
            // ProcessToWorkflowAssignment.WorkflowID is required, so each assignment must be added
            // after its Workflow.
            string string35 = "WorkflowIDProcessToWorkflowAssignment";
            DataColumn[] dataColumn164 = new DataColumn[1];
            dataColumn164[0] = ds.Tables["Workflow"].Columns["WorkflowID"];
            DataColumn[] dataColumn165 = dataColumn164;
            DataColumn[] dataColumn166 = new DataColumn[1];
            dataColumn166[0] = ds.Tables["ProcessToWorkflowAssignment"].Columns["WorkflowID"];
            dataRelationCollection35.Add(string35, dataColumn165, dataColumn166, true);
            ds.Relations["WorkflowIDProcessToWorkflowAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkflowIDProcessToWorkflowAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection36 = ds.Relations;
            // ProductConsiderList.ProductID is both that table's primary key and this foreign key,
            // so a product must exist in TJProduct before it can be listed.
            string string36 = "ProductIDProductConsiderList";
            DataColumn[] dataColumn167 = new DataColumn[1];
            dataColumn167[0] = ds.Tables["TJProduct"].Columns["ProductID"];
            DataColumn[] dataColumn168 = dataColumn167;
            DataColumn[] dataColumn169 = new DataColumn[1];
            dataColumn169[0] = ds.Tables["ProductConsiderList"].Columns["ProductID"];
            dataRelationCollection36.Add(string36, dataColumn168, dataColumn169, true);
            ds.Relations["ProductIDProductConsiderList"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductIDProductConsiderList"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection37 = ds.Relations;
            string string37 = "UidProject";
            DataColumn[] dataColumn170 = new DataColumn[1];
            dataColumn170[0] = ds.Tables["ProjectGrouping"].Columns["Uid"];
            DataColumn[] dataColumn171 = dataColumn170;
            DataColumn[] dataColumn172 = new DataColumn[1];
            // Each Project.Uid must exist in ProjectGrouping. Deleting a grouping row that
            // projects use throws.
            dataColumn172[0] = ds.Tables["Project"].Columns["Uid"];
            dataRelationCollection37.Add(string37, dataColumn171, dataColumn172, true);
            ds.Relations["UidProject"].ChildKeyConstraint.DeleteRule = Rule.None;
            // Because UpdateRule is None, changing a grouping's Uid while a project uses it
            // throws; the new value does not follow into Project.
            ds.Relations["UidProject"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection38 = ds.Relations;
            // Site.ProjectID is required, so each site must be added after its Project. A project
            // that has sites can be neither deleted nor re-keyed.
            string string38 = "ProjectIDSite";
            DataColumn[] dataColumn173 = new DataColumn[1];
            dataColumn173[0] = ds.Tables["Project"].Columns["ProjectID"];
            DataColumn[] dataColumn174 = dataColumn173;
            DataColumn[] dataColumn175 = new DataColumn[1];
            dataColumn175[0] = ds.Tables["Site"].Columns["ProjectID"];
            dataRelationCollection38.Add(string38, dataColumn174, dataColumn175, true);
            ds.Relations["ProjectIDSite"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProjectIDSite"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection39 = ds.Relations;
            // TJProduct.ProductGroupingID is nullable, so products without a grouping pass the
            // check. A grouping used by any TJProduct cannot be deleted.
            string string39 = "ProductGroupingIDTJProduct";
            DataColumn[] dataColumn176 = new DataColumn[1];
            dataColumn176[0] = ds.Tables["ProductGrouping"].Columns["ProductGroupingID"];
            DataColumn[] dataColumn177 = dataColumn176;
            DataColumn[] dataColumn178 = new DataColumn[1];
            dataColumn178[0] = ds.Tables["TJProduct"].Columns["ProductGroupingID"];
            dataRelationCollection39.Add(string39, dataColumn177, dataColumn178, true);
            ds.Relations["ProductGroupingIDTJProduct"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductGroupingIDTJProduct"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection40 = ds.Relations;
            string string40 = "RootProductIDTJProduct";
            DataColumn[] dataColumn179 = new DataColumn[1];
            // This is a self-relation. Parent and child are both TJProduct, so a product's
            // RootProductID must be the ProductID of another row, or of itself, that is already in
            // the table.
            dataColumn179[0] = ds.Tables["TJProduct"].Columns["ProductID"];
            DataColumn[] dataColumn180 = dataColumn179;
            DataColumn[] dataColumn181 = new DataColumn[1];
            dataColumn181[0] = ds.Tables["TJProduct"].Columns["RootProductID"];
            dataRelationCollection40.Add(string40, dataColumn180, dataColumn181, true);
            // Because DeleteRule is None, a TJProduct that is the root of other products cannot be
            // deleted until those products have their RootProductID cleared or changed.
            ds.Relations["RootProductIDTJProduct"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["RootProductIDTJProduct"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection41 = ds.Relations;
            string string41 = "PrecisionIDTJProductItem";
            DataColumn[] dataColumn182 = new DataColumn[1];
            // The parent key is a string, and matching ignores case, so "A" in
            // TJProductItem.PrecisionID matches a Precision row keyed "a".
            dataColumn182[0] = ds.Tables["Precision"].Columns["PrecisionID"];
            DataColumn[] dataColumn183 = dataColumn182;
            DataColumn[] dataColumn184 = new DataColumn[1];
            dataColumn184[0] = ds.Tables["TJProductItem"].Columns["PrecisionID"];
            dataRelationCollection41.Add(string41, dataColumn183, dataColumn184, true);
            // A Precision row used by any product item stays fixed: deleting it, or changing its
            // text key, throws.
            ds.Relations["PrecisionIDTJProductItem"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["PrecisionIDTJProductItem"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection42 = ds.Relations;
            // TJProductItem.ProductID is nullable, so items without a product pass the check. A
            // product that has items can be neither deleted nor re-keyed.
            string string42 = "ProductIDTJProductItem";
            DataColumn[] dataColumn185 = new DataColumn[1];
            dataColumn185[0] = ds.Tables["TJProduct"].Columns["ProductID"];
            DataColumn[] dataColumn186 = dataColumn185;
            DataColumn[] dataColumn187 = new DataColumn[1];
            dataColumn187[0] = ds.Tables["TJProductItem"].Columns["ProductID"];
            dataRelationCollection42.Add(string42, dataColumn186, dataColumn187, true);
            ds.Relations["ProductIDTJProductItem"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductIDTJProductItem"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection43 = ds.Relations;
            // TJProductItem.UnitOfMeasureID is nullable, so items without a unit pass the check. A
            // unit used by any item can be neither deleted nor re-keyed.
            string string43 = "UnitOfMeasureIDTJProductItem";
            DataColumn[] dataColumn188 = new DataColumn[1];
            dataColumn188[0] = ds.Tables["UnitOfMeasure"].Columns["UnitOfMeasureID"];
            DataColumn[] dataColumn189 = dataColumn188;
            DataColumn[] dataColumn190 = new DataColumn[1];
            dataColumn190[0] = ds.Tables["TJProductItem"].Columns["UnitOfMeasureID"];
            dataRelationCollection43.Add(string43, dataColumn189, dataColumn190, true);
            ds.Relations["UnitOfMeasureIDTJProductItem"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["UnitOfMeasureIDTJProductItem"].ChildKeyConstraint.UpdateRule = Rule.None;
            DataRelationCollection dataRelationCollection44 = ds.Relations;
            // A permission group that has user assignments cannot be deleted. Together with
            // PermissionGroupRoleAssignment, this gives a group two child tables that block its
            // deletion.
            string string44 = "PermissionGroupIDUserPermissionGroupAssignment";
            DataColumn[] dataColumn191 = new DataColumn[1];
            dataColumn191[0] = ds.Tables["PermissionGroup"].Columns["PermissionGroupID"];
            DataColumn[] dataColumn192 = dataColumn191;
            DataColumn[] dataColumn193 = new DataColumn[1];
            dataColumn193[0] = ds.Tables["UserPermissionGroupAssignment"].Columns["PermissionGroupID"];
            dataRelationCollection44.Add(string44, dataColumn192, dataColumn193, true);
            ds.Relations["PermissionGroupIDUserPermissionGroupAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["PermissionGroupIDUserPermissionGroupAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection45 = ds.Relations;
            // This relation and UserIDUserRoleAssignment below both point at User, so a user must
            // be added before any of its assignment rows.
            string string45 = "UserIDUserPermissionGroupAssignment";
            DataColumn[] dataColumn194 = new DataColumn[1];
            dataColumn194[0] = ds.Tables["User"].Columns["UserID"];
            DataColumn[] dataColumn195 = dataColumn194;
            DataColumn[] dataColumn196 = new DataColumn[1];
            dataColumn196[0] = ds.Tables["UserPermissionGroupAssignment"].Columns["UserID"];
            dataRelationCollection45.Add(string45, dataColumn195, dataColumn196, true);
            ds.Relations["UserIDUserPermissionGroupAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["UserIDUserPermissionGroupAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection46 = ds.Relations;
            // A role assigned to users cannot be deleted. With this relation, Role has three child
            // tables.
            string string46 = "RoleIDUserRoleAssignment";
            DataColumn[] dataColumn197 = new DataColumn[1];
            dataColumn197[0] = ds.Tables["Role"].Columns["RoleID"];
            DataColumn[] dataColumn198 = dataColumn197;
            DataColumn[] dataColumn199 = new DataColumn[1];
            dataColumn199[0] = ds.Tables["UserRoleAssignment"].Columns["RoleID"];
            dataRelationCollection46.Add(string46, dataColumn198, dataColumn199, true);
            ds.Relations["RoleIDUserRoleAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["RoleIDUserRoleAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection47 = ds.Relations;
            // This is the fifth relation with User as its parent, and any one of the five blocks
            // deleting the user.
            string string47 = "UserIDUserRoleAssignment";
            DataColumn[] dataColumn200 = new DataColumn[1];
            dataColumn200[0] = ds.Tables["User"].Columns["UserID"];
            DataColumn[] dataColumn201 = dataColumn200;
            DataColumn[] dataColumn202 = new DataColumn[1];
            dataColumn202[0] = ds.Tables["UserRoleAssignment"].Columns["UserID"];
            dataRelationCollection47.Add(string47, dataColumn201, dataColumn202, true);
            ds.Relations["UserIDUserRoleAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["UserIDUserRoleAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection48 = ds.Relations;
            // A job location that has group assignments cannot be deleted until those rows are
            // removed.
            string string48 = "JobLocationIDWorkflowJobGroupToJobLocationAssignment";
            DataColumn[] dataColumn203 = new DataColumn[1];
            dataColumn203[0] = ds.Tables["JobLocation"].Columns["JobLocationID"];
            DataColumn[] dataColumn204 = dataColumn203;
            DataColumn[] dataColumn205 = new DataColumn[1];
            dataColumn205[0] = ds.Tables["WorkflowJobGroupToJobLocationAssignment"].Columns["JobLocationID"];
            dataRelationCollection48.Add(string48, dataColumn204, dataColumn205, true);
            ds.Relations["JobLocationIDWorkflowJobGroupToJobLocationAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["JobLocationIDWorkflowJobGroupToJobLocationAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection49 = ds.Relations;
            // WorkflowJobGroup is the parent here and in the next relation, so a group linked to a
            // job location or to a job type cannot be deleted.
            string string49 = "WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment";
            DataColumn[] dataColumn206 = new DataColumn[1];
            dataColumn206[0] = ds.Tables["WorkflowJobGroup"].Columns["WorkflowJobGroupID"];
            DataColumn[] dataColumn207 = dataColumn206;
            DataColumn[] dataColumn208 = new DataColumn[1];
            dataColumn208[0] = ds.Tables["WorkflowJobGroupToJobLocationAssignment"].Columns["WorkflowJobGroupID"];
            dataRelationCollection49.Add(string49, dataColumn207, dataColumn208, true);
            ds.Relations["WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkflowJobGroupIDWorkflowJobGroupToJobLocationAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection50 = ds.Relations;
            string string50 = "WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment";
            DataColumn[] dataColumn209 = new DataColumn[1];
            dataColumn209[0] = ds.Tables["WorkflowJobGroup"].Columns["WorkflowJobGroupID"];
            DataColumn[] dataColumn210 = dataColumn209;
            DataColumn[] dataColumn211 = new DataColumn[1];
            dataColumn211[0] = ds.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Columns["WorkflowJobGroupID"];
            dataRelationCollection50.Add(string50, dataColumn210, dataColumn211, true);
            ds.Relations["WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkflowJobGroupIDWorkflowJobGroupToWorkflowJobTypeAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection51 = ds.Relations;
            // A job type linked to any group cannot be deleted until its link rows are removed.
            string string51 = "WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment";
            DataColumn[] dataColumn212 = new DataColumn[1];
            dataColumn212[0] = ds.Tables["WorkflowJobType"].Columns["WorkflowJobTypeID"];
            DataColumn[] dataColumn213 = dataColumn212;
            DataColumn[] dataColumn214 = new DataColumn[1];
            dataColumn214[0] = ds.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Columns["WorkflowJobTypeID"];
            dataRelationCollection51.Add(string51, dataColumn213, dataColumn214, true);
            ds.Relations["WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkflowJobTypeIDWorkflowJobGroupToWorkflowJobTypeAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection52 = ds.Relations;
            // WorkflowJobGroupToWorkflowJobTypeAssignment.WorkflowID is required. Each link row
            // therefore also needs its Workflow, which then cannot be deleted.
            string string52 = "WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment";
            DataColumn[] dataColumn215 = new DataColumn[1];
            dataColumn215[0] = ds.Tables["Workflow"].Columns["WorkflowID"];
            DataColumn[] dataColumn216 = dataColumn215;
            DataColumn[] dataColumn217 = new DataColumn[1];
            dataColumn217[0] = ds.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Columns["WorkflowID"];
            dataRelationCollection52.Add(string52, dataColumn216, dataColumn217, true);
            ds.Relations["WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["WorkflowIDWorkflowJobGroupToWorkflowJobTypeAssignment"].ChildKeyConstraint.UpdateRule = Rule.Cascade;
            DataRelationCollection dataRelationCollection53 = ds.Relations;
            // After this relation, a ProductionRun row must exist before its WorkOrder rows, and
            // those must exist before their Cart, BatchedMaterialListDetail and DropStaging rows.
            // Loads done with constraints on should follow that order.
            string string53 = "ProductionRunIDWorkOrder";
            DataColumn[] dataColumn218 = new DataColumn[1];
            dataColumn218[0] = ds.Tables["ProductionRun"].Columns["ProductionRunID"];
            DataColumn[] dataColumn219 = dataColumn218;
            DataColumn[] dataColumn220 = new DataColumn[1];
            dataColumn220[0] = ds.Tables["WorkOrder"].Columns["ProductionRunID"];
            // This is the last relation. A WorkOrder row requires its ProductionRun to exist
            // first, and a run that still has work orders cannot be deleted or re-keyed.
            dataRelationCollection53.Add(string53, dataColumn219, dataColumn220, true);
            ds.Relations["ProductionRunIDWorkOrder"].ChildKeyConstraint.DeleteRule = Rule.None;
            ds.Relations["ProductionRunIDWorkOrder"].ChildKeyConstraint.UpdateRule = Rule.None;
        }
    }
}
