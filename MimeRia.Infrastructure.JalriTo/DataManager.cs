/*
 * Gives typed access to the application's tables through a DataManagerBase whose working DataSet
 * is created by OrmDataSet.NewDataSet() in every constructor. Each table gets the same kind of
 * members: a factory that appends a row to the working DataSet and wraps it, database reads that
 * build SQL with CreateSql, fill a DataSet made for that call with FillDataSet and wrap the row or
 * rows returned, and in-memory reads that scan or wrap rows already held in the working DataSet.
 * Every wrapper and collection is handed this manager, so entities obtained here stay tied to it.
 * The Lookups helper is built lazily from the manager's Dsn and cached in a field.
 */
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using System.Xml.Serialization;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	///	Strongly-typed DataManager
	/// 
	/// Do not modify this code. This code was generated using CodeSmith.
	/// </summary>
	public class DataManager : DataManagerBase
	{
		/// <summary>
		/// Cache for the Lookups helper, null until GetLookups first runs. Because the field is
		/// internal, other code in the assembly can read it directly or set it back to null, in
		/// which case the next GetLookups call builds a fresh instance.
		/// </summary>
		internal Lookups lookups = null;
 
		/// <summary>
		/// Builds the manager from a DSN string. The base also receives a newly created OrmDataSet,
		/// so each manager owns its own DataSet instance and rows added through one manager's New
		/// methods never appear in another manager's working tables.
		/// </summary>
		public DataManager(string dsn)
			:base(dsn, OrmDataSet.NewDataSet())
		{
		}

		/// <summary>
		/// Same setup as the DSN form, but the base receives an existing SqlConnection. Nothing in
		/// this class opens or closes that connection; its handling is left to the base and the
		/// caller.
		/// </summary>
		public DataManager(SqlConnection connection)
			:base(connection, OrmDataSet.NewDataSet())
		{
		}
		
		/// <summary>
		/// Variant for an existing SqlTransaction, again paired with a new OrmDataSet, so the
		/// working tables start separate from any other manager even when several managers share
		/// one transaction.
		/// </summary>
		public DataManager(SqlTransaction transaction)
			:base(transaction, OrmDataSet.NewDataSet())
		{
		}
		
		/// <summary>
		/// Returns the Lookups helper, creating it on first use from this.Dsn and returning the
		/// same object on every later call. The null check looks only at the field, so the Dsn
		/// value used is the one current at the first call; for managers built from a connection or
		/// transaction it is whatever the base exposes as Dsn.
		/// </summary>
		internal Lookups GetLookups()
		{
			if (lookups == null)
			{
				lookups = new Lookups(this.Dsn);
			}

			return lookups; 
		}


		/// <summary>
		/// Creates an AppVersion in memory only: NewRow builds a row with the table's schema,
		/// Rows.Add attaches it to the working DataSet, and only then is the wrapper built and
		/// VerNum assigned. Nothing is written to the database here, and the row is at once visible
		/// to GetAppVersionFromDataSet and GetAppVersionCollectionFromDataSet.
		/// </summary>
		public AppVersion NewAppVersion(string VerNum)
		{
			DataRow row = this.DataSet.Tables["AppVersion"].NewRow();
			// The row is attached before any value is set, so the wrapper writes into a row the
			// table already owns; if an assignment below throws, the row stays in the table with
			// whatever values it had received so far.
			this.DataSet.Tables["AppVersion"].Rows.Add(row);
			AppVersion instance = new AppVersion(this, row);
			
			// The value goes through the wrapper's property setter rather than straight into the
			// DataRow, so the setter decides how it is stored in the row.
			instance.VerNum = VerNum;
		
			return instance;
		}

		/// <summary>
		/// Reads from the database: CreateSql turns the entity name plus the requested relations
		/// into a query, FillDataSet loads the result into a DataSet created for this call, and
		/// GetRow takes the AppVersion row from it. With no arguments the params array is empty and
		/// CreateSql decides what that means.
		/// </summary>
		public AppVersion GetAppVersion(params DataManagerBase.FetchPathRelation[] relations)
		{
			// A separate DataSet is used instead of this.DataSet, so the query result is kept
			// apart from the working tables that the FromDataSet methods scan.
			DataSet dataSet = OrmDataSet.NewDataSet();
			// The third argument is false in every FillDataSet call in this class; its meaning is
			// defined by FillDataSet in the base.
			this.FillDataSet(this.CreateSql(FetchPath.AppVersion.EntityName, relations), dataSet, false);
			
			// If the query yields several AppVersion rows, which one comes back is decided by
			// GetRow in the base, not here.
			DataRow row = this.GetRow(dataSet, FetchPath.AppVersion.EntityName);

			// No row gives a null result rather than an empty wrapper, so callers must test for
			// null before using the entity.
			if (row == null)
			{
				return null;	
			}

			// The wrapper is bound to this manager even though its row belongs to the DataSet
			// created above.
			return new AppVersion(this, row);
		}

		/// <summary>
		/// Finds an AppVersion by VerID among rows already in the working DataSet; no query is
		/// sent. Rows are visited in table order and the first match wins, so if two rows share a
		/// VerID the one added earlier is returned. The cost grows linearly with the table size.
		/// </summary>
		public AppVersion GetAppVersionFromDataSet(int VerID)
		{
			// Stays null unless the loop finds a match, which is how the not-found case is
			// detected after the loop.
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["AppVersion"].Rows)
			{
                 // The cell is cast to int and both sides are compared as decimal strings; for
                 // ints that is the same as numeric equality, e.g. VerID 7 gives "7" on both
                 // sides. A DBNull cell makes the cast throw InvalidCastException, and reading a
                 // deleted row throws as well, so such rows are not skipped but end the scan with
                 // an exception if reached before a match.
                 if(((int)tmpRow[FetchPath.AppVersion.Properties.VerID]).ToString() == VerID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			// Reaching here with row still null means the loop ended without a match, and the
			// method returns null.
			if (row == null)
			{
				return null;	
			}

			// A new wrapper is created on each call, so two lookups of the same VerID return
			// distinct objects over the same DataRow.
			return new AppVersion(this, row);
		}
		
		/// <summary>
		/// Shortcut that passes FetchPath.AppVersion itself as the single relation, so the query is
		/// built from the entity's own fetch path.
		/// </summary>
		public AppVersionCollection GetAppVersionCollection()
		{
			return GetAppVersionCollection(FetchPath.AppVersion);
		}

		/// <summary>
		/// Runs the same query path as GetAppVersion but keeps all rows, wrapping each one in the
		/// order GetRows returns them.
		/// </summary>
		public AppVersionCollection GetAppVersionCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.AppVersion.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.AppVersion.EntityName);

			// A null from GetRows is passed on as a null collection, while an empty array yields
			// an empty collection, so callers may see either for "nothing found".
			if (rows == null)
			{
				return null;	
			}

			// A new collection object is made on every call; collections from separate calls never
			// share wrappers.
			AppVersionCollection collection = new AppVersionCollection();

			foreach (DataRow row in rows)
			{
				// Each wrapper is bound to this manager, while its row belongs to the DataSet
				// created for this call.
				collection.Add(new AppVersion(this, row));
			}

			// The owning manager is attached only after every item has been added.
			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps the AppVersion rows that GetRows returns from the working DataSet, without any
		/// database access. Its content depends on what New calls and other loading have put into
		/// that DataSet.
		/// </summary>
		public AppVersionCollection GetAppVersionCollectionFromDataSet()
		{
			// Unlike the database variant there is no null branch after this call, so on success
			// the method returns a collection object rather than null.
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.AppVersion.EntityName);

			AppVersionCollection collection = new AppVersionCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new AppVersion(this, row));
			}

			// As in the database variant, the collection is tied to this manager after it is
			// filled.
			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Takes no arguments: the new row starts with each column's default from the table schema,
		/// and the caller sets any values on the returned wrapper. The row lives only in the
		/// working DataSet until the base persists it.
		/// </summary>
		public ArchiCADSequence NewArchiCADSequence()
		{
			DataRow row = this.DataSet.Tables["ArchiCADSequence"].NewRow();
			// Attaching the row here makes it visible to the ArchiCADSequence FromDataSet methods
			// immediately, before any value has been set.
			this.DataSet.Tables["ArchiCADSequence"].Rows.Add(row);
			ArchiCADSequence instance = new ArchiCADSequence(this, row);
			
			return instance;
		}


		/// <summary>
		/// Database read of one ArchiCADSequence through CreateSql and FillDataSet into a per-call
		/// DataSet; returns null when GetRow finds nothing.
		/// </summary>
		public ArchiCADSequence GetArchiCADSequence(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ArchiCADSequence.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ArchiCADSequence.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ArchiCADSequence(this, row);
		}

		/// <summary>
		/// Scans the working ArchiCADSequence rows for the first SequenceID equal to the argument;
		/// returns null when none matches.
		/// </summary>
		public ArchiCADSequence GetArchiCADSequenceFromDataSet(int SequenceID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ArchiCADSequence"].Rows)
			{
                 // SequenceID is compared as text after an int cast, e.g. 12 matches only a cell
                 // holding 12; a DBNull cell in any row visited before the match makes the cast
                 // throw.
                 if(((int)tmpRow[FetchPath.ArchiCADSequence.Properties.SequenceID]).ToString() == SequenceID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ArchiCADSequence(this, row);
		}
		
		/// <summary>
		/// Delegates with FetchPath.ArchiCADSequence as the sole relation.
		/// </summary>
		public ArchiCADSequenceCollection GetArchiCADSequenceCollection()
		{
			return GetArchiCADSequenceCollection(FetchPath.ArchiCADSequence);
		}

		/// <summary>
		/// Loads ArchiCADSequence rows through the base query helpers and wraps each; null from
		/// GetRows becomes a null result.
		/// </summary>
		public ArchiCADSequenceCollection GetArchiCADSequenceCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ArchiCADSequence.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ArchiCADSequence.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ArchiCADSequenceCollection collection = new ArchiCADSequenceCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ArchiCADSequence(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps the working DataSet's ArchiCADSequence rows on each call, producing new wrapper
		/// objects every time.
		/// </summary>
		public ArchiCADSequenceCollection GetArchiCADSequenceCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ArchiCADSequence.EntityName);

			ArchiCADSequenceCollection collection = new ArchiCADSequenceCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ArchiCADSequence(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an AuthorizationPermissionsMap row in the working DataSet and fills four strings
		/// and two parents through the wrapper. The strings, including CRUDPermission, are passed
		/// to the setters as given; no value check happens in this method.
		/// </summary>
		public AuthorizationPermissionsMap NewAuthorizationPermissionsMap(string AttributeName, string PropertyKey, string PropertyValue, string CRUDPermission, AuthorizationType parentAuthorizationType, Role parentRole)
		{
			DataRow row = this.DataSet.Tables["AuthorizationPermissionsMap"].NewRow();
			this.DataSet.Tables["AuthorizationPermissionsMap"].Rows.Add(row);
			AuthorizationPermissionsMap instance = new AuthorizationPermissionsMap(this, row);
			
			instance.AttributeName = AttributeName;
			instance.PropertyKey = PropertyKey;
			instance.PropertyValue = PropertyValue;
			instance.CRUDPermission = CRUDPermission;
			// The parents are assigned after the scalar fields; a null parent reaches the property
			// setter unchanged and its handling is up to the entity class.
			instance.AuthorizationType = parentAuthorizationType;
			instance.Role = parentRole;
		
			return instance;
		}

		/// <summary>
		/// Queries one AuthorizationPermissionsMap using the given relations, which let the caller
		/// include related entities in the SQL built by CreateSql.
		/// </summary>
		public AuthorizationPermissionsMap GetAuthorizationPermissionsMap(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.AuthorizationPermissionsMap.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.AuthorizationPermissionsMap.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new AuthorizationPermissionsMap(this, row);
		}

		/// <summary>
		/// Finds a map in memory by AuthorizationPermissionsMapID, first match in table order, or
		/// null.
		/// </summary>
		public AuthorizationPermissionsMap GetAuthorizationPermissionsMapFromDataSet(int AuthorizationPermissionsMapID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["AuthorizationPermissionsMap"].Rows)
			{
                 // The int cast means every visited row must hold a non-null key; the text
                 // comparison then matches exactly the same integer.
                 if(((int)tmpRow[FetchPath.AuthorizationPermissionsMap.Properties.AuthorizationPermissionsMapID]).ToString() == AuthorizationPermissionsMapID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new AuthorizationPermissionsMap(this, row);
		}
		
		public AuthorizationPermissionsMapCollection GetAuthorizationPermissionsMapCollection()
		{
			return GetAuthorizationPermissionsMapCollection(FetchPath.AuthorizationPermissionsMap);
		}

		/// <summary>
		/// Database load of all AuthorizationPermissionsMap rows the query returns; the collection
		/// keeps GetRows order.
		/// </summary>
		public AuthorizationPermissionsMapCollection GetAuthorizationPermissionsMapCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.AuthorizationPermissionsMap.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.AuthorizationPermissionsMap.EntityName);

			if (rows == null)
			{
				return null;	
			}

			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new AuthorizationPermissionsMap(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// In-memory counterpart: only rows already in the working DataSet are wrapped, so
		/// permission maps never fetched or created through this manager are absent.
		/// </summary>
		public AuthorizationPermissionsMapCollection GetAuthorizationPermissionsMapCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.AuthorizationPermissionsMap.EntityName);

			AuthorizationPermissionsMapCollection collection = new AuthorizationPermissionsMapCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new AuthorizationPermissionsMap(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an AuthorizationType with its name set; the key column is not supplied here, so
		/// it holds whatever the schema puts in a new row until something else sets it.
		/// </summary>
		public AuthorizationType NewAuthorizationType(string AuthorizationTypeName)
		{
			DataRow row = this.DataSet.Tables["AuthorizationType"].NewRow();
			this.DataSet.Tables["AuthorizationType"].Rows.Add(row);
			AuthorizationType instance = new AuthorizationType(this, row);
			
			instance.AuthorizationTypeName = AuthorizationTypeName;
		
			return instance;
		}

		/// <summary>
		/// One AuthorizationType from the database, or null if GetRow returns none.
		/// </summary>
		public AuthorizationType GetAuthorizationType(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.AuthorizationType.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.AuthorizationType.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new AuthorizationType(this, row);
		}

		/// <summary>
		/// Linear search of the working AuthorizationType table by AuthorizationTypeID, stopping at
		/// the first match.
		/// </summary>
		public AuthorizationType GetAuthorizationTypeFromDataSet(int AuthorizationTypeID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["AuthorizationType"].Rows)
			{
                 // For a row created by NewAuthorizationType whose key is still DBNull, this cast
                 // throws when the scan reaches it before finding a match.
                 if(((int)tmpRow[FetchPath.AuthorizationType.Properties.AuthorizationTypeID]).ToString() == AuthorizationTypeID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new AuthorizationType(this, row);
		}
		
		public AuthorizationTypeCollection GetAuthorizationTypeCollection()
		{
			return GetAuthorizationTypeCollection(FetchPath.AuthorizationType);
		}

		/// <summary>
		/// Same query-then-wrap sequence as the other collection loaders, for AuthorizationType.
		/// </summary>
		public AuthorizationTypeCollection GetAuthorizationTypeCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.AuthorizationType.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.AuthorizationType.EntityName);

			if (rows == null)
			{
				return null;	
			}

			AuthorizationTypeCollection collection = new AuthorizationTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new AuthorizationType(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Returns every working-set AuthorizationType wrapped afresh; repeated calls yield new
		/// wrapper objects over the same rows.
		/// </summary>
		public AuthorizationTypeCollection GetAuthorizationTypeCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.AuthorizationType.EntityName);

			AuthorizationTypeCollection collection = new AuthorizationTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new AuthorizationType(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a BatchedMaterialListDetail linking a MaterialListDetail and a WorkOrder; both
		/// are required parameters but are passed to the setters without a null check here.
		/// </summary>
		public BatchedMaterialListDetail NewBatchedMaterialListDetail(MaterialListDetail parentMaterialListDetail, WorkOrder parentWorkOrder)
		{
			DataRow row = this.DataSet.Tables["BatchedMaterialListDetail"].NewRow();
			this.DataSet.Tables["BatchedMaterialListDetail"].Rows.Add(row);
			BatchedMaterialListDetail instance = new BatchedMaterialListDetail(this, row);
			
			instance.MaterialListDetail = parentMaterialListDetail;
			instance.WorkOrder = parentWorkOrder;
		
			return instance;
		}

		/// <summary>
		/// Single BatchedMaterialListDetail from the database via the base helpers; null if none.
		/// </summary>
		public BatchedMaterialListDetail GetBatchedMaterialListDetail(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.BatchedMaterialListDetail.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.BatchedMaterialListDetail.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new BatchedMaterialListDetail(this, row);
		}

		/// <summary>
		/// Searches the working set by BatchedMaterialListDetailID; returns a new wrapper over the
		/// first matching row or null.
		/// </summary>
		public BatchedMaterialListDetail GetBatchedMaterialListDetailFromDataSet(int BatchedMaterialListDetailID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["BatchedMaterialListDetail"].Rows)
			{
                 if(((int)tmpRow[FetchPath.BatchedMaterialListDetail.Properties.BatchedMaterialListDetailID]).ToString() == BatchedMaterialListDetailID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new BatchedMaterialListDetail(this, row);
		}
		
		public BatchedMaterialListDetailCollection GetBatchedMaterialListDetailCollection()
		{
			return GetBatchedMaterialListDetailCollection(FetchPath.BatchedMaterialListDetail);
		}

		/// <summary>
		/// Loads BatchedMaterialListDetail rows into a per-call DataSet and wraps them; the working
		/// DataSet is left untouched.
		/// </summary>
		public BatchedMaterialListDetailCollection GetBatchedMaterialListDetailCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.BatchedMaterialListDetail.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.BatchedMaterialListDetail.EntityName);

			if (rows == null)
			{
				return null;	
			}

			BatchedMaterialListDetailCollection collection = new BatchedMaterialListDetailCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new BatchedMaterialListDetail(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps BatchedMaterialListDetail rows held in memory, including rows that New calls have
		/// added to the working DataSet if GetRows returns them.
		/// </summary>
		public BatchedMaterialListDetailCollection GetBatchedMaterialListDetailCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.BatchedMaterialListDetail.EntityName);

			BatchedMaterialListDetailCollection collection = new BatchedMaterialListDetailCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new BatchedMaterialListDetail(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a Cart row and assigns its WorkOrder parent; no other column is set here.
		/// </summary>
		public Cart NewCart(WorkOrder parentWorkOrder)
		{
			DataRow row = this.DataSet.Tables["Cart"].NewRow();
			this.DataSet.Tables["Cart"].Rows.Add(row);
			Cart instance = new Cart(this, row);
			
			instance.WorkOrder = parentWorkOrder;
		
			return instance;
		}

		/// <summary>
		/// Reads one Cart with optional relations; a missing row yields null.
		/// </summary>
		public Cart GetCart(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Cart.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Cart.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Cart(this, row);
		}

		/// <summary>
		/// Finds a Cart among working rows by CartID, e.g. CartID 15 matches a cell holding 15
		/// because both become "15".
		/// </summary>
		public Cart GetCartFromDataSet(int CartID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Cart"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Cart.Properties.CartID]).ToString() == CartID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Cart(this, row);
		}
		
		public CartCollection GetCartCollection()
		{
			return GetCartCollection(FetchPath.Cart);
		}

		/// <summary>
		/// Database collection of Cart wrappers; distinguishes a null from GetRows (null result)
		/// from an empty array (empty collection).
		/// </summary>
		public CartCollection GetCartCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Cart.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Cart.EntityName);

			if (rows == null)
			{
				return null;	
			}

			CartCollection collection = new CartCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Cart(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Builds a Cart collection from the working DataSet only; no SQL is run.
		/// </summary>
		public CartCollection GetCartCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Cart.EntityName);

			CartCollection collection = new CartCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Cart(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ConcreteJobToProcessAssignment with start and end dates and three parents. The
		/// dates are SqlDateTime, so SqlDateTime.Null can be passed; the two dates are stored
		/// independently and their order is not compared here.
		/// </summary>
		public ConcreteJobToProcessAssignment NewConcreteJobToProcessAssignment(SqlDateTime JobProcessStartDate, SqlDateTime JobProcessEndDate, JobToWorkflowAssignment parentJobToWorkflowAssignment, ProcessStatus parentProcessStatus, ProcessToWorkflowAssignment parentProcessToWorkflowAssignment)
		{
			DataRow row = this.DataSet.Tables["ConcreteJobToProcessAssignment"].NewRow();
			this.DataSet.Tables["ConcreteJobToProcessAssignment"].Rows.Add(row);
			ConcreteJobToProcessAssignment instance = new ConcreteJobToProcessAssignment(this, row);
			
			instance.JobProcessStartDate = JobProcessStartDate;
			instance.JobProcessEndDate = JobProcessEndDate;
			// All three parent references go through property setters, in the order job, status,
			// process assignment.
			instance.JobToWorkflowAssignment = parentJobToWorkflowAssignment;
			instance.ProcessStatus = parentProcessStatus;
			instance.ProcessToWorkflowAssignment = parentProcessToWorkflowAssignment;
		
			return instance;
		}

		/// <summary>
		/// Single ConcreteJobToProcessAssignment read through CreateSql and FillDataSet; null when
		/// nothing is found.
		/// </summary>
		public ConcreteJobToProcessAssignment GetConcreteJobToProcessAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ConcreteJobToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ConcreteJobToProcessAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ConcreteJobToProcessAssignment(this, row);
		}

		/// <summary>
		/// Scans working rows by ConcreteJobToProcessAssignmentID; the first match is wrapped,
		/// otherwise null.
		/// </summary>
		public ConcreteJobToProcessAssignment GetConcreteJobToProcessAssignmentFromDataSet(int ConcreteJobToProcessAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ConcreteJobToProcessAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ConcreteJobToProcessAssignment.Properties.ConcreteJobToProcessAssignmentID]).ToString() == ConcreteJobToProcessAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ConcreteJobToProcessAssignment(this, row);
		}
		
		public ConcreteJobToProcessAssignmentCollection GetConcreteJobToProcessAssignmentCollection()
		{
			return GetConcreteJobToProcessAssignmentCollection(FetchPath.ConcreteJobToProcessAssignment);
		}

		/// <summary>
		/// Loads every ConcreteJobToProcessAssignment row the query returns and wraps them in
		/// GetRows order.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection GetConcreteJobToProcessAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ConcreteJobToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ConcreteJobToProcessAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ConcreteJobToProcessAssignmentCollection collection = new ConcreteJobToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ConcreteJobToProcessAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps the ConcreteJobToProcessAssignment rows in the working DataSet, producing a
		/// non-null collection whenever the call succeeds.
		/// </summary>
		public ConcreteJobToProcessAssignmentCollection GetConcreteJobToProcessAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ConcreteJobToProcessAssignment.EntityName);

			ConcreteJobToProcessAssignmentCollection collection = new ConcreteJobToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ConcreteJobToProcessAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a link between two ConcreteJobToProcessAssignment parents, one stored through
		/// the predecessor property and one through the successor property. Passing the same object
		/// for both is not rejected here.
		/// </summary>
		public ConcreteProcessToProcessAssignment NewConcreteProcessToProcessAssignment(ConcreteJobToProcessAssignment parentConcreteJobToProcessAssignment_by_PredecessorProcessID, ConcreteJobToProcessAssignment parentConcreteJobToProcessAssignment_by_SuccessorProcessID)
		{
			DataRow row = this.DataSet.Tables["ConcreteProcessToProcessAssignment"].NewRow();
			this.DataSet.Tables["ConcreteProcessToProcessAssignment"].Rows.Add(row);
			ConcreteProcessToProcessAssignment instance = new ConcreteProcessToProcessAssignment(this, row);
			
			instance.ConcreteJobToProcessAssignment_by_PredecessorProcessID = parentConcreteJobToProcessAssignment_by_PredecessorProcessID;
			instance.ConcreteJobToProcessAssignment_by_SuccessorProcessID = parentConcreteJobToProcessAssignment_by_SuccessorProcessID;
		
			return instance;
		}

		/// <summary>
		/// Reads one ConcreteProcessToProcessAssignment from the database, or null.
		/// </summary>
		public ConcreteProcessToProcessAssignment GetConcreteProcessToProcessAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ConcreteProcessToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ConcreteProcessToProcessAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ConcreteProcessToProcessAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by ConcreteProcessToProcessAssignmentID; first match wins.
		/// </summary>
		public ConcreteProcessToProcessAssignment GetConcreteProcessToProcessAssignmentFromDataSet(int ConcreteProcessToProcessAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ConcreteProcessToProcessAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ConcreteProcessToProcessAssignment.Properties.ConcreteProcessToProcessAssignmentID]).ToString() == ConcreteProcessToProcessAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ConcreteProcessToProcessAssignment(this, row);
		}
		
		public ConcreteProcessToProcessAssignmentCollection GetConcreteProcessToProcessAssignmentCollection()
		{
			return GetConcreteProcessToProcessAssignmentCollection(FetchPath.ConcreteProcessToProcessAssignment);
		}

		/// <summary>
		/// Query-backed collection of ConcreteProcessToProcessAssignment wrappers bound to this
		/// manager.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection GetConcreteProcessToProcessAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ConcreteProcessToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ConcreteProcessToProcessAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ConcreteProcessToProcessAssignmentCollection collection = new ConcreteProcessToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ConcreteProcessToProcessAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Collection over the working ConcreteProcessToProcessAssignment rows; new wrappers each
		/// call.
		/// </summary>
		public ConcreteProcessToProcessAssignmentCollection GetConcreteProcessToProcessAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ConcreteProcessToProcessAssignment.EntityName);

			ConcreteProcessToProcessAssignmentCollection collection = new ConcreteProcessToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ConcreteProcessToProcessAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// SYREVANKey and DisplayName are stored exactly as given.
		/// </summary>
		public ConfigValidation NewConfigValidation(string SYREVANKey, string DisplayName)
		{
			// The row is added to the ConfigValidation table before either string is assigned.
			DataRow row = this.DataSet.Tables["ConfigValidation"].NewRow();
			this.DataSet.Tables["ConfigValidation"].Rows.Add(row);
			ConfigValidation instance = new ConfigValidation(this, row);
			
			instance.SYREVANKey = SYREVANKey;
			instance.DisplayName = DisplayName;
		
			return instance;
		}

		/// <summary>
		/// Database read of one ConfigValidation using the supplied relations; returns null when
		/// GetRow finds none.
		/// </summary>
		public ConfigValidation GetConfigValidation(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ConfigValidation.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ConfigValidation.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ConfigValidation(this, row);
		}

		/// <summary>
		/// Looks up a ConfigValidation in memory by its ID column, stopping at the first row whose
		/// ID equals the argument.
		/// </summary>
		public ConfigValidation GetConfigValidationFromDataSet(int ID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ConfigValidation"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ConfigValidation.Properties.ID]).ToString() == ID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ConfigValidation(this, row);
		}
		
		public ConfigValidationCollection GetConfigValidationCollection()
		{
			return GetConfigValidationCollection(FetchPath.ConfigValidation);
		}

		/// <summary>
		/// Loads ConfigValidation rows and wraps each; null from GetRows is returned as null.
		/// </summary>
		public ConfigValidationCollection GetConfigValidationCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ConfigValidation.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ConfigValidation.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ConfigValidationCollection collection = new ConfigValidationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ConfigValidation(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps ConfigValidation rows already in the working DataSet without querying.
		/// </summary>
		public ConfigValidationCollection GetConfigValidationCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ConfigValidation.EntityName);

			ConfigValidationCollection collection = new ConfigValidationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ConfigValidation(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ContactInformation row attached to the given User; every other column keeps
		/// its schema default.
		/// </summary>
		public ContactInformation NewContactInformation(User parentUser)
		{
			DataRow row = this.DataSet.Tables["ContactInformation"].NewRow();
			this.DataSet.Tables["ContactInformation"].Rows.Add(row);
			ContactInformation instance = new ContactInformation(this, row);
			
			instance.User = parentUser;
		
			return instance;
		}

		/// <summary>
		/// One ContactInformation from the database, or null if GetRow yields no row.
		/// </summary>
		public ContactInformation GetContactInformation(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ContactInformation.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ContactInformation.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ContactInformation(this, row);
		}

		/// <summary>
		/// Finds ContactInformation in the working set by ContactInformationID; a DBNull key in a
		/// row scanned earlier throws from the int cast.
		/// </summary>
		public ContactInformation GetContactInformationFromDataSet(int ContactInformationID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ContactInformation"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ContactInformation.Properties.ContactInformationID]).ToString() == ContactInformationID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ContactInformation(this, row);
		}
		
		public ContactInformationCollection GetContactInformationCollection()
		{
			return GetContactInformationCollection(FetchPath.ContactInformation);
		}

		/// <summary>
		/// Query-backed ContactInformation collection in GetRows order.
		/// </summary>
		public ContactInformationCollection GetContactInformationCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ContactInformation.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ContactInformation.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ContactInformationCollection collection = new ContactInformationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ContactInformation(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// In-memory ContactInformation collection; reflects only rows present in the working
		/// DataSet.
		/// </summary>
		public ContactInformationCollection GetContactInformationCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ContactInformation.EntityName);

			ContactInformationCollection collection = new ContactInformationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ContactInformation(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Unlike most factories, the caller supplies the CutOperationID key itself, so
		/// GetCutOperationFromDataSet can find the new row immediately by that value.
		/// CutOperationRootID is SqlInt32 and may be SqlInt32.Null.
		/// </summary>
		public CutOperation NewCutOperation(int CutOperationID, SqlInt32 CutOperationRootID)
		{
			DataRow row = this.DataSet.Tables["CutOperation"].NewRow();
			this.DataSet.Tables["CutOperation"].Rows.Add(row);
			CutOperation instance = new CutOperation(this, row);
			
			// If the working set already holds a row with the same CutOperationID, the earlier row
			// is the one a later FromDataSet lookup returns, because the scan stops at the first
			// match.
			instance.CutOperationID = CutOperationID;
			instance.CutOperationRootID = CutOperationRootID;
		
			return instance;
		}

		/// <summary>
		/// Reads one CutOperation from the database through CreateSql and FillDataSet; null when
		/// none.
		/// </summary>
		public CutOperation GetCutOperation(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutOperation.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.CutOperation.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new CutOperation(this, row);
		}

		/// <summary>
		/// Scans working CutOperation rows for the given key in table order.
		/// </summary>
		public CutOperation GetCutOperationFromDataSet(int CutOperationID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["CutOperation"].Rows)
			{
                 if(((int)tmpRow[FetchPath.CutOperation.Properties.CutOperationID]).ToString() == CutOperationID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new CutOperation(this, row);
		}
		
		public CutOperationCollection GetCutOperationCollection()
		{
			return GetCutOperationCollection(FetchPath.CutOperation);
		}

		/// <summary>
		/// Loads CutOperation rows, wraps each, and attaches this manager to the collection after
		/// filling it.
		/// </summary>
		public CutOperationCollection GetCutOperationCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutOperation.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.CutOperation.EntityName);

			if (rows == null)
			{
				return null;	
			}

			CutOperationCollection collection = new CutOperationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutOperation(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working CutOperation rows, including one just created by NewCutOperation if
		/// GetRows returns it.
		/// </summary>
		public CutOperationCollection GetCutOperationCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.CutOperation.EntityName);

			CutOperationCollection collection = new CutOperationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutOperation(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless factory: the CutOperationSeq row starts with schema defaults only.
		/// </summary>
		public CutOperationSeq NewCutOperationSeq()
		{
			DataRow row = this.DataSet.Tables["CutOperationSeq"].NewRow();
			this.DataSet.Tables["CutOperationSeq"].Rows.Add(row);
			CutOperationSeq instance = new CutOperationSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One CutOperationSeq from the database, or null.
		/// </summary>
		public CutOperationSeq GetCutOperationSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutOperationSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.CutOperationSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new CutOperationSeq(this, row);
		}

		/// <summary>
		/// Looks up a CutOperationSeq in memory by its sequence column, compared as int text.
		/// </summary>
		public CutOperationSeq GetCutOperationSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["CutOperationSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.CutOperationSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new CutOperationSeq(this, row);
		}
		
		public CutOperationSeqCollection GetCutOperationSeqCollection()
		{
			return GetCutOperationSeqCollection(FetchPath.CutOperationSeq);
		}

		/// <summary>
		/// Database-backed CutOperationSeq collection; null from GetRows propagates as null.
		/// </summary>
		public CutOperationSeqCollection GetCutOperationSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutOperationSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.CutOperationSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			CutOperationSeqCollection collection = new CutOperationSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutOperationSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set CutOperationSeq collection, rebuilt with new wrappers on each call.
		/// </summary>
		public CutOperationSeqCollection GetCutOperationSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.CutOperationSeq.EntityName);

			CutOperationSeqCollection collection = new CutOperationSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutOperationSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a CutPattern and assigns its TJProductItem parent through the wrapper.
		/// </summary>
		public CutPattern NewCutPattern(TJProductItem parentTJProductItem)
		{
			DataRow row = this.DataSet.Tables["CutPattern"].NewRow();
			this.DataSet.Tables["CutPattern"].Rows.Add(row);
			CutPattern instance = new CutPattern(this, row);
			
			instance.TJProductItem = parentTJProductItem;
		
			return instance;
		}

		/// <summary>
		/// Single CutPattern read; the relations parameter controls what CreateSql includes.
		/// </summary>
		public CutPattern GetCutPattern(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutPattern.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.CutPattern.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new CutPattern(this, row);
		}

		/// <summary>
		/// In-memory CutPattern search by CutPatternID, returning the first match or null.
		/// </summary>
		public CutPattern GetCutPatternFromDataSet(int CutPatternID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["CutPattern"].Rows)
			{
                 if(((int)tmpRow[FetchPath.CutPattern.Properties.CutPatternID]).ToString() == CutPatternID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new CutPattern(this, row);
		}
		
		public CutPatternCollection GetCutPatternCollection()
		{
			return GetCutPatternCollection(FetchPath.CutPattern);
		}

		/// <summary>
		/// Loads CutPattern rows from the database into a per-call DataSet and wraps them.
		/// </summary>
		public CutPatternCollection GetCutPatternCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutPattern.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.CutPattern.EntityName);

			if (rows == null)
			{
				return null;	
			}

			CutPatternCollection collection = new CutPatternCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutPattern(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps CutPattern rows from the working DataSet only.
		/// </summary>
		public CutPatternCollection GetCutPatternCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.CutPattern.EntityName);

			CutPatternCollection collection = new CutPatternCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutPattern(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a CutPiece that references both a CutPattern and a MaterialListDetail; the two
		/// parents are set in that order.
		/// </summary>
		public CutPiece NewCutPiece(CutPattern parentCutPattern, MaterialListDetail parentMaterialListDetail)
		{
			DataRow row = this.DataSet.Tables["CutPiece"].NewRow();
			this.DataSet.Tables["CutPiece"].Rows.Add(row);
			CutPiece instance = new CutPiece(this, row);
			
			instance.CutPattern = parentCutPattern;
			instance.MaterialListDetail = parentMaterialListDetail;
		
			return instance;
		}

		/// <summary>
		/// One CutPiece from the database, or null.
		/// </summary>
		public CutPiece GetCutPiece(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutPiece.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.CutPiece.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new CutPiece(this, row);
		}

		/// <summary>
		/// Finds a CutPiece in memory by CutPieceID; the first matching row in table order is
		/// returned.
		/// </summary>
		public CutPiece GetCutPieceFromDataSet(int CutPieceID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["CutPiece"].Rows)
			{
                 if(((int)tmpRow[FetchPath.CutPiece.Properties.CutPieceID]).ToString() == CutPieceID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new CutPiece(this, row);
		}
		
		public CutPieceCollection GetCutPieceCollection()
		{
			return GetCutPieceCollection(FetchPath.CutPiece);
		}

		/// <summary>
		/// Query-backed CutPiece collection, each wrapper tied to this manager.
		/// </summary>
		public CutPieceCollection GetCutPieceCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutPiece.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.CutPiece.EntityName);

			if (rows == null)
			{
				return null;	
			}

			CutPieceCollection collection = new CutPieceCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutPiece(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// In-memory CutPiece collection; no null branch, so success always yields a collection
		/// object.
		/// </summary>
		public CutPieceCollection GetCutPieceCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.CutPiece.EntityName);

			CutPieceCollection collection = new CutPieceCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutPiece(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty CutType row; callers fill in its values through the returned wrapper.
		/// </summary>
		public CutType NewCutType()
		{
			DataRow row = this.DataSet.Tables["CutType"].NewRow();
			this.DataSet.Tables["CutType"].Rows.Add(row);
			CutType instance = new CutType(this, row);
			
			return instance;
		}


		/// <summary>
		/// Reads one CutType through the base query helpers; null if nothing comes back.
		/// </summary>
		public CutType GetCutType(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutType.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.CutType.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new CutType(this, row);
		}

		/// <summary>
		/// Searches working CutType rows by CutTypeID with the int-cast text comparison.
		/// </summary>
		public CutType GetCutTypeFromDataSet(int CutTypeID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["CutType"].Rows)
			{
                 if(((int)tmpRow[FetchPath.CutType.Properties.CutTypeID]).ToString() == CutTypeID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new CutType(this, row);
		}
		
		public CutTypeCollection GetCutTypeCollection()
		{
			return GetCutTypeCollection(FetchPath.CutType);
		}

		/// <summary>
		/// Loads CutType rows and wraps them in the order GetRows provides.
		/// </summary>
		public CutTypeCollection GetCutTypeCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.CutType.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.CutType.EntityName);

			if (rows == null)
			{
				return null;	
			}

			CutTypeCollection collection = new CutTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutType(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps the working set's CutType rows with fresh wrapper objects.
		/// </summary>
		public CutTypeCollection GetCutTypeCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.CutType.EntityName);

			CutTypeCollection collection = new CutTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new CutType(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a DropStaging row tied to a TJProduct and a WorkOrder; no key is passed, so the
		/// DropItemID column starts at its schema default.
		/// </summary>
		public DropStaging NewDropStaging(TJProduct parentTJProduct, WorkOrder parentWorkOrder)
		{
			DataRow row = this.DataSet.Tables["DropStaging"].NewRow();
			this.DataSet.Tables["DropStaging"].Rows.Add(row);
			DropStaging instance = new DropStaging(this, row);
			
			instance.TJProduct = parentTJProduct;
			instance.WorkOrder = parentWorkOrder;
		
			return instance;
		}

		/// <summary>
		/// One DropStaging from the database, or null.
		/// </summary>
		public DropStaging GetDropStaging(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.DropStaging.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.DropStaging.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new DropStaging(this, row);
		}

		/// <summary>
		/// The lookup key here is DropItemID, the column the scan compares against the argument;
		/// first match wins.
		/// </summary>
		public DropStaging GetDropStagingFromDataSet(int DropItemID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["DropStaging"].Rows)
			{
                 if(((int)tmpRow[FetchPath.DropStaging.Properties.DropItemID]).ToString() == DropItemID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new DropStaging(this, row);
		}
		
		public DropStagingCollection GetDropStagingCollection()
		{
			return GetDropStagingCollection(FetchPath.DropStaging);
		}

		/// <summary>
		/// Database-backed DropStaging collection; an empty array yields an empty collection, a
		/// null yields null.
		/// </summary>
		public DropStagingCollection GetDropStagingCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.DropStaging.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.DropStaging.EntityName);

			if (rows == null)
			{
				return null;	
			}

			DropStagingCollection collection = new DropStagingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new DropStaging(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set DropStaging collection with no database access.
		/// </summary>
		public DropStagingCollection GetDropStagingCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.DropStaging.EntityName);

			DropStagingCollection collection = new DropStagingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new DropStaging(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless factory for GainReportXref; the row holds schema defaults until the
		/// wrapper is used.
		/// </summary>
		public GainReportXref NewGainReportXref()
		{
			DataRow row = this.DataSet.Tables["GainReportXref"].NewRow();
			this.DataSet.Tables["GainReportXref"].Rows.Add(row);
			GainReportXref instance = new GainReportXref(this, row);
			
			return instance;
		}


		/// <summary>
		/// Reads one GainReportXref from the database using the supplied relations.
		/// </summary>
		public GainReportXref GetGainReportXref(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.GainReportXref.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.GainReportXref.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new GainReportXref(this, row);
		}

		/// <summary>
		/// Finds a GainReportXref in memory by its ID column, first match or null.
		/// </summary>
		public GainReportXref GetGainReportXrefFromDataSet(int ID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["GainReportXref"].Rows)
			{
                 if(((int)tmpRow[FetchPath.GainReportXref.Properties.ID]).ToString() == ID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new GainReportXref(this, row);
		}
		
		public GainReportXrefCollection GetGainReportXrefCollection()
		{
			return GetGainReportXrefCollection(FetchPath.GainReportXref);
		}

		/// <summary>
		/// Loads GainReportXref rows and wraps each one.
		/// </summary>
		public GainReportXrefCollection GetGainReportXrefCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.GainReportXref.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.GainReportXref.EntityName);

			if (rows == null)
			{
				return null;	
			}

			GainReportXrefCollection collection = new GainReportXrefCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new GainReportXref(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working GainReportXref rows on every call.
		/// </summary>
		public GainReportXrefCollection GetGainReportXrefCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.GainReportXref.EntityName);

			GainReportXrefCollection collection = new GainReportXrefCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new GainReportXref(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an InventoryStaging row with a WorkOrderName string and a ProductionRun parent;
		/// the name is a plain string, not a reference to a WorkOrder entity.
		/// </summary>
		public InventoryStaging NewInventoryStaging(string WorkOrderName, ProductionRun parentProductionRun)
		{
			DataRow row = this.DataSet.Tables["InventoryStaging"].NewRow();
			this.DataSet.Tables["InventoryStaging"].Rows.Add(row);
			InventoryStaging instance = new InventoryStaging(this, row);
			
			instance.WorkOrderName = WorkOrderName;
			instance.ProductionRun = parentProductionRun;
		
			return instance;
		}

		/// <summary>
		/// One InventoryStaging from the database, or null when GetRow returns none.
		/// </summary>
		public InventoryStaging GetInventoryStaging(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.InventoryStaging.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.InventoryStaging.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new InventoryStaging(this, row);
		}

		/// <summary>
		/// In-memory search by InventoryStagingID over the working rows.
		/// </summary>
		public InventoryStaging GetInventoryStagingFromDataSet(int InventoryStagingID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["InventoryStaging"].Rows)
			{
                 if(((int)tmpRow[FetchPath.InventoryStaging.Properties.InventoryStagingID]).ToString() == InventoryStagingID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new InventoryStaging(this, row);
		}
		
		public InventoryStagingCollection GetInventoryStagingCollection()
		{
			return GetInventoryStagingCollection(FetchPath.InventoryStaging);
		}

		/// <summary>
		/// Query-backed InventoryStaging collection tied to this manager.
		/// </summary>
		public InventoryStagingCollection GetInventoryStagingCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.InventoryStaging.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.InventoryStaging.EntityName);

			if (rows == null)
			{
				return null;	
			}

			InventoryStagingCollection collection = new InventoryStagingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new InventoryStaging(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// In-memory InventoryStaging collection built from rows GetRows returns for the working
		/// DataSet.
		/// </summary>
		public InventoryStagingCollection GetInventoryStagingCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.InventoryStaging.EntityName);

			InventoryStagingCollection collection = new InventoryStagingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new InventoryStaging(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a JobLocation with its name set; the JobLocationID column is not supplied here.
		/// </summary>
		public JobLocation NewJobLocation(string JobLocationName)
		{
			DataRow row = this.DataSet.Tables["JobLocation"].NewRow();
			this.DataSet.Tables["JobLocation"].Rows.Add(row);
			JobLocation instance = new JobLocation(this, row);
			
			instance.JobLocationName = JobLocationName;
		
			return instance;
		}

		/// <summary>
		/// One JobLocation via CreateSql and FillDataSet, or null.
		/// </summary>
		public JobLocation GetJobLocation(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.JobLocation.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.JobLocation.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new JobLocation(this, row);
		}

		/// <summary>
		/// Scans the working JobLocation table by JobLocationID, stopping at the first match.
		/// </summary>
		public JobLocation GetJobLocationFromDataSet(int JobLocationID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["JobLocation"].Rows)
			{
                 if(((int)tmpRow[FetchPath.JobLocation.Properties.JobLocationID]).ToString() == JobLocationID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new JobLocation(this, row);
		}
		
		public JobLocationCollection GetJobLocationCollection()
		{
			return GetJobLocationCollection(FetchPath.JobLocation);
		}

		/// <summary>
		/// Loads JobLocation rows and wraps each in GetRows order.
		/// </summary>
		public JobLocationCollection GetJobLocationCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.JobLocation.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.JobLocation.EntityName);

			if (rows == null)
			{
				return null;	
			}

			JobLocationCollection collection = new JobLocationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new JobLocation(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working JobLocation rows without running SQL.
		/// </summary>
		public JobLocationCollection GetJobLocationCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.JobLocation.EntityName);

			JobLocationCollection collection = new JobLocationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new JobLocation(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a JobToWorkflowAssignment from a MaterialList and a
		/// WorkflowJobGroupToWorkflowJobTypeAssignment; both parents go through setters without a
		/// null check here.
		/// </summary>
		public JobToWorkflowAssignment NewJobToWorkflowAssignment(MaterialList parentMaterialList, WorkflowJobGroupToWorkflowJobTypeAssignment parentWorkflowJobGroupToWorkflowJobTypeAssignment)
		{
			DataRow row = this.DataSet.Tables["JobToWorkflowAssignment"].NewRow();
			this.DataSet.Tables["JobToWorkflowAssignment"].Rows.Add(row);
			JobToWorkflowAssignment instance = new JobToWorkflowAssignment(this, row);
			
			instance.MaterialList = parentMaterialList;
			instance.WorkflowJobGroupToWorkflowJobTypeAssignment = parentWorkflowJobGroupToWorkflowJobTypeAssignment;
		
			return instance;
		}

		/// <summary>
		/// Single JobToWorkflowAssignment read from the database; null if not found.
		/// </summary>
		public JobToWorkflowAssignment GetJobToWorkflowAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.JobToWorkflowAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.JobToWorkflowAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new JobToWorkflowAssignment(this, row);
		}

		/// <summary>
		/// In-memory lookup by JobToWorkflowAssignmentID; a DBNull key in a row scanned before the
		/// match makes the int cast throw.
		/// </summary>
		public JobToWorkflowAssignment GetJobToWorkflowAssignmentFromDataSet(int JobToWorkflowAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["JobToWorkflowAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.JobToWorkflowAssignment.Properties.JobToWorkflowAssignmentID]).ToString() == JobToWorkflowAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new JobToWorkflowAssignment(this, row);
		}
		
		public JobToWorkflowAssignmentCollection GetJobToWorkflowAssignmentCollection()
		{
			return GetJobToWorkflowAssignmentCollection(FetchPath.JobToWorkflowAssignment);
		}

		/// <summary>
		/// Database-backed JobToWorkflowAssignment collection.
		/// </summary>
		public JobToWorkflowAssignmentCollection GetJobToWorkflowAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.JobToWorkflowAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.JobToWorkflowAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			JobToWorkflowAssignmentCollection collection = new JobToWorkflowAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new JobToWorkflowAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set JobToWorkflowAssignment collection, fresh wrappers each call.
		/// </summary>
		public JobToWorkflowAssignmentCollection GetJobToWorkflowAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.JobToWorkflowAssignment.EntityName);

			JobToWorkflowAssignmentCollection collection = new JobToWorkflowAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new JobToWorkflowAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a Location whose PropertyLocation string is set from the argument.
		/// </summary>
		public Location NewLocation(string PropertyLocation)
		{
			DataRow row = this.DataSet.Tables["Location"].NewRow();
			this.DataSet.Tables["Location"].Rows.Add(row);
			Location instance = new Location(this, row);
			
			instance.PropertyLocation = PropertyLocation;
		
			return instance;
		}

		/// <summary>
		/// One Location from the database, or null.
		/// </summary>
		public Location GetLocation(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Location.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Location.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Location(this, row);
		}

		/// <summary>
		/// Finds a Location in memory by LocationID, first match in table order.
		/// </summary>
		public Location GetLocationFromDataSet(int LocationID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Location"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Location.Properties.LocationID]).ToString() == LocationID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Location(this, row);
		}
		
		public LocationCollection GetLocationCollection()
		{
			return GetLocationCollection(FetchPath.Location);
		}

		/// <summary>
		/// Query-backed Location collection; null from GetRows stays null.
		/// </summary>
		public LocationCollection GetLocationCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Location.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Location.EntityName);

			if (rows == null)
			{
				return null;	
			}

			LocationCollection collection = new LocationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Location(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps the working DataSet's Location rows.
		/// </summary>
		public LocationCollection GetLocationCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Location.EntityName);

			LocationCollection collection = new LocationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Location(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a Lock row holding a ResourceName, a LockItemID that may be SqlInt32.Null, a
		/// SessionID string and the owning User. The row exists only in the working DataSet until
		/// the base persists it, so other managers do not see it before then.
		/// </summary>
		public Lock NewLock(string ResourceName, SqlInt32 LockItemID, string SessionID, User parentUser)
		{
			DataRow row = this.DataSet.Tables["Lock"].NewRow();
			this.DataSet.Tables["Lock"].Rows.Add(row);
			Lock instance = new Lock(this, row);
			
			instance.ResourceName = ResourceName;
			instance.LockItemID = LockItemID;
			instance.SessionID = SessionID;
			instance.User = parentUser;
		
			return instance;
		}

		/// <summary>
		/// Reads one Lock from the database, or null when GetRow returns none.
		/// </summary>
		public Lock GetLock(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Lock.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Lock.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Lock(this, row);
		}

		/// <summary>
		/// Searches working Lock rows by LockID; only rows already in this manager's DataSet are
		/// considered.
		/// </summary>
		public Lock GetLockFromDataSet(int LockID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Lock"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Lock.Properties.LockID]).ToString() == LockID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Lock(this, row);
		}
		
		public LockCollection GetLockCollection()
		{
			return GetLockCollection(FetchPath.Lock);
		}

		/// <summary>
		/// Loads Lock rows from the database and wraps them with this manager attached.
		/// </summary>
		public LockCollection GetLockCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Lock.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Lock.EntityName);

			if (rows == null)
			{
				return null;	
			}

			LockCollection collection = new LockCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Lock(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps the Lock rows currently held in memory; no query is issued.
		/// </summary>
		public LockCollection GetLockCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Lock.EntityName);

			LockCollection collection = new LockCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Lock(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// As with CutOperation, the caller supplies MarkOperationID explicitly along with a
		/// possibly null MarkOperationRootID, so the new row can be found at once by
		/// GetMarkOperationFromDataSet.
		/// </summary>
		public MarkOperation NewMarkOperation(int MarkOperationID, SqlInt32 MarkOperationRootID)
		{
			DataRow row = this.DataSet.Tables["MarkOperation"].NewRow();
			this.DataSet.Tables["MarkOperation"].Rows.Add(row);
			MarkOperation instance = new MarkOperation(this, row);
			
			instance.MarkOperationID = MarkOperationID;
			instance.MarkOperationRootID = MarkOperationRootID;
		
			return instance;
		}

		/// <summary>
		/// One MarkOperation from the database, or null.
		/// </summary>
		public MarkOperation GetMarkOperation(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MarkOperation.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MarkOperation.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MarkOperation(this, row);
		}

		/// <summary>
		/// In-memory MarkOperation search by MarkOperationID; with duplicate IDs the earliest row
		/// in the table wins.
		/// </summary>
		public MarkOperation GetMarkOperationFromDataSet(int MarkOperationID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MarkOperation"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MarkOperation.Properties.MarkOperationID]).ToString() == MarkOperationID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MarkOperation(this, row);
		}
		
		public MarkOperationCollection GetMarkOperationCollection()
		{
			return GetMarkOperationCollection(FetchPath.MarkOperation);
		}

		/// <summary>
		/// Database-backed MarkOperation collection in GetRows order.
		/// </summary>
		public MarkOperationCollection GetMarkOperationCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MarkOperation.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MarkOperation.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MarkOperationCollection collection = new MarkOperationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MarkOperation(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set MarkOperation collection.
		/// </summary>
		public MarkOperationCollection GetMarkOperationCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MarkOperation.EntityName);

			MarkOperationCollection collection = new MarkOperationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MarkOperation(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless MarkOperationSeq factory; the row starts with schema defaults.
		/// </summary>
		public MarkOperationSeq NewMarkOperationSeq()
		{
			DataRow row = this.DataSet.Tables["MarkOperationSeq"].NewRow();
			this.DataSet.Tables["MarkOperationSeq"].Rows.Add(row);
			MarkOperationSeq instance = new MarkOperationSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// Reads one MarkOperationSeq from the database.
		/// </summary>
		public MarkOperationSeq GetMarkOperationSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MarkOperationSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MarkOperationSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MarkOperationSeq(this, row);
		}

		/// <summary>
		/// Finds a MarkOperationSeq by its sequence column in the working DataSet.
		/// </summary>
		public MarkOperationSeq GetMarkOperationSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MarkOperationSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MarkOperationSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MarkOperationSeq(this, row);
		}
		
		public MarkOperationSeqCollection GetMarkOperationSeqCollection()
		{
			return GetMarkOperationSeqCollection(FetchPath.MarkOperationSeq);
		}

		/// <summary>
		/// Loads MarkOperationSeq rows and wraps them.
		/// </summary>
		public MarkOperationSeqCollection GetMarkOperationSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MarkOperationSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MarkOperationSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MarkOperationSeqCollection collection = new MarkOperationSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MarkOperationSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working MarkOperationSeq rows.
		/// </summary>
		public MarkOperationSeqCollection GetMarkOperationSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MarkOperationSeq.EntityName);

			MarkOperationSeqCollection collection = new MarkOperationSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MarkOperationSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty MarkType row for the caller to fill through the wrapper.
		/// </summary>
		public MarkType NewMarkType()
		{
			DataRow row = this.DataSet.Tables["MarkType"].NewRow();
			this.DataSet.Tables["MarkType"].Rows.Add(row);
			MarkType instance = new MarkType(this, row);
			
			return instance;
		}


		/// <summary>
		/// One MarkType from the database, or null.
		/// </summary>
		public MarkType GetMarkType(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MarkType.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MarkType.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MarkType(this, row);
		}

		/// <summary>
		/// In-memory MarkType lookup by MarkTypeID, first match or null.
		/// </summary>
		public MarkType GetMarkTypeFromDataSet(int MarkTypeID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MarkType"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MarkType.Properties.MarkTypeID]).ToString() == MarkTypeID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MarkType(this, row);
		}
		
		public MarkTypeCollection GetMarkTypeCollection()
		{
			return GetMarkTypeCollection(FetchPath.MarkType);
		}

		/// <summary>
		/// Query-backed MarkType collection.
		/// </summary>
		public MarkTypeCollection GetMarkTypeCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MarkType.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MarkType.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MarkTypeCollection collection = new MarkTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MarkType(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set MarkType collection with new wrappers per call.
		/// </summary>
		public MarkTypeCollection GetMarkTypeCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MarkType.EntityName);

			MarkTypeCollection collection = new MarkTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MarkType(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a MaterialList with a caller-supplied MaterialListID and its Site parent;
		/// because the key is given, the new row is findable by that ID in the working DataSet
		/// straight away.
		/// </summary>
		public MaterialList NewMaterialList(int MaterialListID, Site parentSite)
		{
			DataRow row = this.DataSet.Tables["MaterialList"].NewRow();
			this.DataSet.Tables["MaterialList"].Rows.Add(row);
			MaterialList instance = new MaterialList(this, row);
			
			instance.MaterialListID = MaterialListID;
			instance.Site = parentSite;
		
			return instance;
		}

		/// <summary>
		/// Single MaterialList from the database via CreateSql, FillDataSet and GetRow; null if
		/// none.
		/// </summary>
		public MaterialList GetMaterialList(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialList.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MaterialList.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MaterialList(this, row);
		}

		/// <summary>
		/// Scans working MaterialList rows by MaterialListID, e.g. 300 matches only a cell holding
		/// 300.
		/// </summary>
		public MaterialList GetMaterialListFromDataSet(int MaterialListID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MaterialList"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MaterialList.Properties.MaterialListID]).ToString() == MaterialListID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MaterialList(this, row);
		}
		
		public MaterialListCollection GetMaterialListCollection()
		{
			return GetMaterialListCollection(FetchPath.MaterialList);
		}

		/// <summary>
		/// Loads MaterialList rows into a per-call DataSet and wraps each.
		/// </summary>
		public MaterialListCollection GetMaterialListCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialList.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MaterialList.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MaterialListCollection collection = new MaterialListCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialList(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps MaterialList rows already in memory.
		/// </summary>
		public MaterialListCollection GetMaterialListCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MaterialList.EntityName);

			MaterialListCollection collection = new MaterialListCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialList(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a MaterialListDetail with an explicit MaterialListDetailID, a
		/// MaterialListDetailRootID that may be SqlInt32.Null, and its MaterialList parent,
		/// assigned in that order.
		/// </summary>
		public MaterialListDetail NewMaterialListDetail(int MaterialListDetailID, SqlInt32 MaterialListDetailRootID, MaterialList parentMaterialList)
		{
			DataRow row = this.DataSet.Tables["MaterialListDetail"].NewRow();
			this.DataSet.Tables["MaterialListDetail"].Rows.Add(row);
			MaterialListDetail instance = new MaterialListDetail(this, row);
			
			instance.MaterialListDetailID = MaterialListDetailID;
			instance.MaterialListDetailRootID = MaterialListDetailRootID;
			instance.MaterialList = parentMaterialList;
		
			return instance;
		}

		/// <summary>
		/// One MaterialListDetail from the database, or null.
		/// </summary>
		public MaterialListDetail GetMaterialListDetail(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListDetail.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MaterialListDetail.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MaterialListDetail(this, row);
		}

		/// <summary>
		/// In-memory MaterialListDetail search by MaterialListDetailID; first match wins.
		/// </summary>
		public MaterialListDetail GetMaterialListDetailFromDataSet(int MaterialListDetailID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MaterialListDetail"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MaterialListDetail.Properties.MaterialListDetailID]).ToString() == MaterialListDetailID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MaterialListDetail(this, row);
		}
		
		public MaterialListDetailCollection GetMaterialListDetailCollection()
		{
			return GetMaterialListDetailCollection(FetchPath.MaterialListDetail);
		}

		/// <summary>
		/// Query-backed MaterialListDetail collection.
		/// </summary>
		public MaterialListDetailCollection GetMaterialListDetailCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListDetail.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MaterialListDetail.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MaterialListDetailCollection collection = new MaterialListDetailCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListDetail(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set MaterialListDetail collection.
		/// </summary>
		public MaterialListDetailCollection GetMaterialListDetailCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MaterialListDetail.EntityName);

			MaterialListDetailCollection collection = new MaterialListDetailCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListDetail(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a MaterialListDetailReport holding MaterialListID and MaterialListDetailId as
		/// SqlInt32 values rather than entity references; the report's own key column is not set
		/// here.
		/// </summary>
		public MaterialListDetailReport NewMaterialListDetailReport(SqlInt32 MaterialListID, SqlInt32 MaterialListDetailId)
		{
			DataRow row = this.DataSet.Tables["MaterialListDetailReport"].NewRow();
			this.DataSet.Tables["MaterialListDetailReport"].Rows.Add(row);
			MaterialListDetailReport instance = new MaterialListDetailReport(this, row);
			
			// The second property is spelled MaterialListDetailId with a lower-case d, matching
			// the parameter.
			instance.MaterialListID = MaterialListID;
			instance.MaterialListDetailId = MaterialListDetailId;
		
			return instance;
		}

		/// <summary>
		/// One MaterialListDetailReport from the database, or null.
		/// </summary>
		public MaterialListDetailReport GetMaterialListDetailReport(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListDetailReport.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MaterialListDetailReport.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MaterialListDetailReport(this, row);
		}

		/// <summary>
		/// Finds a report in memory by MaterialListDetailReportID, not by the list or detail IDs
		/// passed to the factory.
		/// </summary>
		public MaterialListDetailReport GetMaterialListDetailReportFromDataSet(int MaterialListDetailReportID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MaterialListDetailReport"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MaterialListDetailReport.Properties.MaterialListDetailReportID]).ToString() == MaterialListDetailReportID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MaterialListDetailReport(this, row);
		}
		
		public MaterialListDetailReportCollection GetMaterialListDetailReportCollection()
		{
			return GetMaterialListDetailReportCollection(FetchPath.MaterialListDetailReport);
		}

		/// <summary>
		/// Loads MaterialListDetailReport rows and wraps each.
		/// </summary>
		public MaterialListDetailReportCollection GetMaterialListDetailReportCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListDetailReport.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MaterialListDetailReport.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MaterialListDetailReportCollection collection = new MaterialListDetailReportCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListDetailReport(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working MaterialListDetailReport rows.
		/// </summary>
		public MaterialListDetailReportCollection GetMaterialListDetailReportCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MaterialListDetailReport.EntityName);

			MaterialListDetailReportCollection collection = new MaterialListDetailReportCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListDetailReport(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless MaterialListDetailSeq factory.
		/// </summary>
		public MaterialListDetailSeq NewMaterialListDetailSeq()
		{
			DataRow row = this.DataSet.Tables["MaterialListDetailSeq"].NewRow();
			this.DataSet.Tables["MaterialListDetailSeq"].Rows.Add(row);
			MaterialListDetailSeq instance = new MaterialListDetailSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// Reads one MaterialListDetailSeq from the database.
		/// </summary>
		public MaterialListDetailSeq GetMaterialListDetailSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListDetailSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MaterialListDetailSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MaterialListDetailSeq(this, row);
		}

		/// <summary>
		/// In-memory MaterialListDetailSeq search by the sequence column.
		/// </summary>
		public MaterialListDetailSeq GetMaterialListDetailSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MaterialListDetailSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MaterialListDetailSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MaterialListDetailSeq(this, row);
		}
		
		public MaterialListDetailSeqCollection GetMaterialListDetailSeqCollection()
		{
			return GetMaterialListDetailSeqCollection(FetchPath.MaterialListDetailSeq);
		}

		/// <summary>
		/// Database-backed MaterialListDetailSeq collection.
		/// </summary>
		public MaterialListDetailSeqCollection GetMaterialListDetailSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListDetailSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MaterialListDetailSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MaterialListDetailSeqCollection collection = new MaterialListDetailSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListDetailSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set MaterialListDetailSeq collection.
		/// </summary>
		public MaterialListDetailSeqCollection GetMaterialListDetailSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MaterialListDetailSeq.EntityName);

			MaterialListDetailSeqCollection collection = new MaterialListDetailSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListDetailSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless MaterialListSeq factory; values come from schema defaults until set
		/// through the wrapper.
		/// </summary>
		public MaterialListSeq NewMaterialListSeq()
		{
			DataRow row = this.DataSet.Tables["MaterialListSeq"].NewRow();
			this.DataSet.Tables["MaterialListSeq"].Rows.Add(row);
			MaterialListSeq instance = new MaterialListSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One MaterialListSeq from the database, or null.
		/// </summary>
		public MaterialListSeq GetMaterialListSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.MaterialListSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new MaterialListSeq(this, row);
		}

		/// <summary>
		/// Finds a MaterialListSeq in memory by sequence.
		/// </summary>
		public MaterialListSeq GetMaterialListSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["MaterialListSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.MaterialListSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new MaterialListSeq(this, row);
		}
		
		public MaterialListSeqCollection GetMaterialListSeqCollection()
		{
			return GetMaterialListSeqCollection(FetchPath.MaterialListSeq);
		}

		/// <summary>
		/// Loads MaterialListSeq rows and wraps them.
		/// </summary>
		public MaterialListSeqCollection GetMaterialListSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.MaterialListSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.MaterialListSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			MaterialListSeqCollection collection = new MaterialListSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working MaterialListSeq rows.
		/// </summary>
		public MaterialListSeqCollection GetMaterialListSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.MaterialListSeq.EntityName);

			MaterialListSeqCollection collection = new MaterialListSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new MaterialListSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a NonTJProduct with its SupplierSeries string set; the NonTJProductID key is not
		/// supplied.
		/// </summary>
		public NonTJProduct NewNonTJProduct(string SupplierSeries)
		{
			DataRow row = this.DataSet.Tables["NonTJProduct"].NewRow();
			this.DataSet.Tables["NonTJProduct"].Rows.Add(row);
			NonTJProduct instance = new NonTJProduct(this, row);
			
			instance.SupplierSeries = SupplierSeries;
		
			return instance;
		}

		/// <summary>
		/// One NonTJProduct from the database, or null.
		/// </summary>
		public NonTJProduct GetNonTJProduct(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.NonTJProduct.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.NonTJProduct.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new NonTJProduct(this, row);
		}

		/// <summary>
		/// In-memory NonTJProduct search by NonTJProductID.
		/// </summary>
		public NonTJProduct GetNonTJProductFromDataSet(int NonTJProductID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["NonTJProduct"].Rows)
			{
                 if(((int)tmpRow[FetchPath.NonTJProduct.Properties.NonTJProductID]).ToString() == NonTJProductID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new NonTJProduct(this, row);
		}
		
		public NonTJProductCollection GetNonTJProductCollection()
		{
			return GetNonTJProductCollection(FetchPath.NonTJProduct);
		}

		/// <summary>
		/// Query-backed NonTJProduct collection.
		/// </summary>
		public NonTJProductCollection GetNonTJProductCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.NonTJProduct.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.NonTJProduct.EntityName);

			if (rows == null)
			{
				return null;	
			}

			NonTJProductCollection collection = new NonTJProductCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new NonTJProduct(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set NonTJProduct collection.
		/// </summary>
		public NonTJProductCollection GetNonTJProductCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.NonTJProduct.EntityName);

			NonTJProductCollection collection = new NonTJProductCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new NonTJProduct(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty NonTJProductItem row.
		/// </summary>
		public NonTJProductItem NewNonTJProductItem()
		{
			DataRow row = this.DataSet.Tables["NonTJProductItem"].NewRow();
			this.DataSet.Tables["NonTJProductItem"].Rows.Add(row);
			NonTJProductItem instance = new NonTJProductItem(this, row);
			
			return instance;
		}


		/// <summary>
		/// Reads one NonTJProductItem from the database.
		/// </summary>
		public NonTJProductItem GetNonTJProductItem(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.NonTJProductItem.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.NonTJProductItem.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new NonTJProductItem(this, row);
		}

		/// <summary>
		/// The in-memory key for NonTJProductItem is ProductItemID; the scan compares that column
		/// with the argument.
		/// </summary>
		public NonTJProductItem GetNonTJProductItemFromDataSet(int ProductItemID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["NonTJProductItem"].Rows)
			{
                 if(((int)tmpRow[FetchPath.NonTJProductItem.Properties.ProductItemID]).ToString() == ProductItemID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new NonTJProductItem(this, row);
		}
		
		public NonTJProductItemCollection GetNonTJProductItemCollection()
		{
			return GetNonTJProductItemCollection(FetchPath.NonTJProductItem);
		}

		/// <summary>
		/// Loads NonTJProductItem rows and wraps each.
		/// </summary>
		public NonTJProductItemCollection GetNonTJProductItemCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.NonTJProductItem.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.NonTJProductItem.EntityName);

			if (rows == null)
			{
				return null;	
			}

			NonTJProductItemCollection collection = new NonTJProductItemCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new NonTJProductItem(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working NonTJProductItem rows.
		/// </summary>
		public NonTJProductItemCollection GetNonTJProductItemCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.NonTJProductItem.EntityName);

			NonTJProductItemCollection collection = new NonTJProductItemCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new NonTJProductItem(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless OutfeedOptimization factory.
		/// </summary>
		public OutfeedOptimization NewOutfeedOptimization()
		{
			DataRow row = this.DataSet.Tables["OutfeedOptimization"].NewRow();
			this.DataSet.Tables["OutfeedOptimization"].Rows.Add(row);
			OutfeedOptimization instance = new OutfeedOptimization(this, row);
			
			return instance;
		}


		/// <summary>
		/// One OutfeedOptimization from the database, or null.
		/// </summary>
		public OutfeedOptimization GetOutfeedOptimization(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.OutfeedOptimization.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.OutfeedOptimization.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new OutfeedOptimization(this, row);
		}

		/// <summary>
		/// Finds an OutfeedOptimization in memory by OutfeedOptimizationID.
		/// </summary>
		public OutfeedOptimization GetOutfeedOptimizationFromDataSet(int OutfeedOptimizationID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["OutfeedOptimization"].Rows)
			{
                 if(((int)tmpRow[FetchPath.OutfeedOptimization.Properties.OutfeedOptimizationID]).ToString() == OutfeedOptimizationID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new OutfeedOptimization(this, row);
		}
		
		public OutfeedOptimizationCollection GetOutfeedOptimizationCollection()
		{
			return GetOutfeedOptimizationCollection(FetchPath.OutfeedOptimization);
		}

		/// <summary>
		/// Query-backed OutfeedOptimization collection.
		/// </summary>
		public OutfeedOptimizationCollection GetOutfeedOptimizationCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.OutfeedOptimization.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.OutfeedOptimization.EntityName);

			if (rows == null)
			{
				return null;	
			}

			OutfeedOptimizationCollection collection = new OutfeedOptimizationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new OutfeedOptimization(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set OutfeedOptimization collection.
		/// </summary>
		public OutfeedOptimizationCollection GetOutfeedOptimizationCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.OutfeedOptimization.EntityName);

			OutfeedOptimizationCollection collection = new OutfeedOptimizationCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new OutfeedOptimization(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a PermissionGroup with a name and a User parent; the name is assigned before the
		/// parent.
		/// </summary>
		public PermissionGroup NewPermissionGroup(string PermissionGroupName, User parentUser)
		{
			DataRow row = this.DataSet.Tables["PermissionGroup"].NewRow();
			this.DataSet.Tables["PermissionGroup"].Rows.Add(row);
			PermissionGroup instance = new PermissionGroup(this, row);
			
			instance.PermissionGroupName = PermissionGroupName;
			instance.User = parentUser;
		
			return instance;
		}

		/// <summary>
		/// One PermissionGroup from the database, or null.
		/// </summary>
		public PermissionGroup GetPermissionGroup(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.PermissionGroup.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.PermissionGroup.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new PermissionGroup(this, row);
		}

		/// <summary>
		/// In-memory PermissionGroup search by PermissionGroupID, first match or null.
		/// </summary>
		public PermissionGroup GetPermissionGroupFromDataSet(int PermissionGroupID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["PermissionGroup"].Rows)
			{
                 if(((int)tmpRow[FetchPath.PermissionGroup.Properties.PermissionGroupID]).ToString() == PermissionGroupID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new PermissionGroup(this, row);
		}
		
		public PermissionGroupCollection GetPermissionGroupCollection()
		{
			return GetPermissionGroupCollection(FetchPath.PermissionGroup);
		}

		/// <summary>
		/// Loads PermissionGroup rows and wraps them in GetRows order.
		/// </summary>
		public PermissionGroupCollection GetPermissionGroupCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.PermissionGroup.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.PermissionGroup.EntityName);

			if (rows == null)
			{
				return null;	
			}

			PermissionGroupCollection collection = new PermissionGroupCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new PermissionGroup(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working PermissionGroup rows.
		/// </summary>
		public PermissionGroupCollection GetPermissionGroupCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.PermissionGroup.EntityName);

			PermissionGroupCollection collection = new PermissionGroupCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new PermissionGroup(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a PermissionGroupRoleAssignment with four SqlBoolean flags and its
		/// PermissionGroup and Role parents. Each flag can be True, False or SqlBoolean.Null, and
		/// each is passed to its setter unchanged.
		/// </summary>
		public PermissionGroupRoleAssignment NewPermissionGroupRoleAssignment(SqlBoolean PermissionRead, SqlBoolean PermissionCreate, SqlBoolean PermissionUpdate, SqlBoolean PermissionDelete, PermissionGroup parentPermissionGroup, Role parentRole)
		{
			DataRow row = this.DataSet.Tables["PermissionGroupRoleAssignment"].NewRow();
			this.DataSet.Tables["PermissionGroupRoleAssignment"].Rows.Add(row);
			PermissionGroupRoleAssignment instance = new PermissionGroupRoleAssignment(this, row);
			
			instance.PermissionRead = PermissionRead;
			instance.PermissionCreate = PermissionCreate;
			instance.PermissionUpdate = PermissionUpdate;
			instance.PermissionDelete = PermissionDelete;
			// Parents are set after the four flags.
			instance.PermissionGroup = parentPermissionGroup;
			instance.Role = parentRole;
		
			return instance;
		}

		/// <summary>
		/// One PermissionGroupRoleAssignment from the database, or null.
		/// </summary>
		public PermissionGroupRoleAssignment GetPermissionGroupRoleAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.PermissionGroupRoleAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.PermissionGroupRoleAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new PermissionGroupRoleAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by PermissionGroupRoleAssignmentID.
		/// </summary>
		public PermissionGroupRoleAssignment GetPermissionGroupRoleAssignmentFromDataSet(int PermissionGroupRoleAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["PermissionGroupRoleAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.PermissionGroupRoleAssignment.Properties.PermissionGroupRoleAssignmentID]).ToString() == PermissionGroupRoleAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new PermissionGroupRoleAssignment(this, row);
		}
		
		public PermissionGroupRoleAssignmentCollection GetPermissionGroupRoleAssignmentCollection()
		{
			return GetPermissionGroupRoleAssignmentCollection(FetchPath.PermissionGroupRoleAssignment);
		}

		/// <summary>
		/// Query-backed PermissionGroupRoleAssignment collection.
		/// </summary>
		public PermissionGroupRoleAssignmentCollection GetPermissionGroupRoleAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.PermissionGroupRoleAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.PermissionGroupRoleAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			PermissionGroupRoleAssignmentCollection collection = new PermissionGroupRoleAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new PermissionGroupRoleAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set PermissionGroupRoleAssignment collection.
		/// </summary>
		public PermissionGroupRoleAssignmentCollection GetPermissionGroupRoleAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.PermissionGroupRoleAssignment.EntityName);

			PermissionGroupRoleAssignmentCollection collection = new PermissionGroupRoleAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new PermissionGroupRoleAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Precision is keyed by a string: the caller supplies PrecisionID, so the new row is
		/// findable by that text immediately.
		/// </summary>
		public Precision NewPrecision(string PrecisionID)
		{
			DataRow row = this.DataSet.Tables["Precision"].NewRow();
			this.DataSet.Tables["Precision"].Rows.Add(row);
			Precision instance = new Precision(this, row);
			
			instance.PrecisionID = PrecisionID;
		
			return instance;
		}

		/// <summary>
		/// One Precision from the database, or null.
		/// </summary>
		public Precision GetPrecision(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Precision.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Precision.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Precision(this, row);
		}

		/// <summary>
		/// String-keyed in-memory lookup over the working Precision rows; first match in table
		/// order wins.
		/// </summary>
		public Precision GetPrecisionFromDataSet(string PrecisionID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Precision"].Rows)
			{
                 // Both sides are strings, so ToString returns them as they are and == compares
                 // ordinally and case-sensitively: "A" does not match "a". A null argument throws
                 // NullReferenceException at PrecisionID.ToString(), and a DBNull cell throws
                 // InvalidCastException on the string cast.
                 if(((string)tmpRow[FetchPath.Precision.Properties.PrecisionID]).ToString() == PrecisionID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Precision(this, row);
		}
		
		public PrecisionCollection GetPrecisionCollection()
		{
			return GetPrecisionCollection(FetchPath.Precision);
		}

		/// <summary>
		/// Loads Precision rows and wraps each.
		/// </summary>
		public PrecisionCollection GetPrecisionCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Precision.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Precision.EntityName);

			if (rows == null)
			{
				return null;	
			}

			PrecisionCollection collection = new PrecisionCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Precision(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working Precision rows.
		/// </summary>
		public PrecisionCollection GetPrecisionCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Precision.EntityName);

			PrecisionCollection collection = new PrecisionCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Precision(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a Process with its name; ProcessID is not supplied here.
		/// </summary>
		public Process NewProcess(string ProcessName)
		{
			DataRow row = this.DataSet.Tables["Process"].NewRow();
			this.DataSet.Tables["Process"].Rows.Add(row);
			Process instance = new Process(this, row);
			
			instance.ProcessName = ProcessName;
		
			return instance;
		}

		/// <summary>
		/// One Process from the database, or null.
		/// </summary>
		public Process GetProcess(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Process.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Process.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Process(this, row);
		}

		/// <summary>
		/// In-memory Process search by ProcessID.
		/// </summary>
		public Process GetProcessFromDataSet(int ProcessID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Process"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Process.Properties.ProcessID]).ToString() == ProcessID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Process(this, row);
		}
		
		public ProcessCollection GetProcessCollection()
		{
			return GetProcessCollection(FetchPath.Process);
		}

		/// <summary>
		/// Query-backed Process collection.
		/// </summary>
		public ProcessCollection GetProcessCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Process.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Process.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProcessCollection collection = new ProcessCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Process(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set Process collection.
		/// </summary>
		public ProcessCollection GetProcessCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Process.EntityName);

			ProcessCollection collection = new ProcessCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Process(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ProcessGroup with its name set.
		/// </summary>
		public ProcessGroup NewProcessGroup(string ProcessGroupName)
		{
			DataRow row = this.DataSet.Tables["ProcessGroup"].NewRow();
			this.DataSet.Tables["ProcessGroup"].Rows.Add(row);
			ProcessGroup instance = new ProcessGroup(this, row);
			
			instance.ProcessGroupName = ProcessGroupName;
		
			return instance;
		}

		/// <summary>
		/// One ProcessGroup from the database, or null.
		/// </summary>
		public ProcessGroup GetProcessGroup(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessGroup.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProcessGroup.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProcessGroup(this, row);
		}

		/// <summary>
		/// In-memory ProcessGroup search by ProcessGroupID.
		/// </summary>
		public ProcessGroup GetProcessGroupFromDataSet(int ProcessGroupID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProcessGroup"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProcessGroup.Properties.ProcessGroupID]).ToString() == ProcessGroupID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProcessGroup(this, row);
		}
		
		public ProcessGroupCollection GetProcessGroupCollection()
		{
			return GetProcessGroupCollection(FetchPath.ProcessGroup);
		}

		/// <summary>
		/// Loads ProcessGroup rows and wraps them.
		/// </summary>
		public ProcessGroupCollection GetProcessGroupCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessGroup.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProcessGroup.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProcessGroupCollection collection = new ProcessGroupCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessGroup(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working ProcessGroup rows.
		/// </summary>
		public ProcessGroupCollection GetProcessGroupCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProcessGroup.EntityName);

			ProcessGroupCollection collection = new ProcessGroupCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessGroup(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates the link between a Process and a ProcessGroup; the Process parent is set first.
		/// </summary>
		public ProcessGroupToProcessAssignment NewProcessGroupToProcessAssignment(Process parentProcess, ProcessGroup parentProcessGroup)
		{
			DataRow row = this.DataSet.Tables["ProcessGroupToProcessAssignment"].NewRow();
			this.DataSet.Tables["ProcessGroupToProcessAssignment"].Rows.Add(row);
			ProcessGroupToProcessAssignment instance = new ProcessGroupToProcessAssignment(this, row);
			
			instance.Process = parentProcess;
			instance.ProcessGroup = parentProcessGroup;
		
			return instance;
		}

		/// <summary>
		/// One ProcessGroupToProcessAssignment from the database, or null.
		/// </summary>
		public ProcessGroupToProcessAssignment GetProcessGroupToProcessAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessGroupToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProcessGroupToProcessAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProcessGroupToProcessAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by ProcessGroupToProcessAssignmentID.
		/// </summary>
		public ProcessGroupToProcessAssignment GetProcessGroupToProcessAssignmentFromDataSet(int ProcessGroupToProcessAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProcessGroupToProcessAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProcessGroupToProcessAssignment.Properties.ProcessGroupToProcessAssignmentID]).ToString() == ProcessGroupToProcessAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProcessGroupToProcessAssignment(this, row);
		}
		
		public ProcessGroupToProcessAssignmentCollection GetProcessGroupToProcessAssignmentCollection()
		{
			return GetProcessGroupToProcessAssignmentCollection(FetchPath.ProcessGroupToProcessAssignment);
		}

		/// <summary>
		/// Query-backed ProcessGroupToProcessAssignment collection.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection GetProcessGroupToProcessAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessGroupToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProcessGroupToProcessAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProcessGroupToProcessAssignmentCollection collection = new ProcessGroupToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessGroupToProcessAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set ProcessGroupToProcessAssignment collection.
		/// </summary>
		public ProcessGroupToProcessAssignmentCollection GetProcessGroupToProcessAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProcessGroupToProcessAssignment.EntityName);

			ProcessGroupToProcessAssignmentCollection collection = new ProcessGroupToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessGroupToProcessAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ProcessStatus with its name set.
		/// </summary>
		public ProcessStatus NewProcessStatus(string ProcessStatusName)
		{
			DataRow row = this.DataSet.Tables["ProcessStatus"].NewRow();
			this.DataSet.Tables["ProcessStatus"].Rows.Add(row);
			ProcessStatus instance = new ProcessStatus(this, row);
			
			instance.ProcessStatusName = ProcessStatusName;
		
			return instance;
		}

		/// <summary>
		/// One ProcessStatus from the database, or null.
		/// </summary>
		public ProcessStatus GetProcessStatus(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessStatus.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProcessStatus.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProcessStatus(this, row);
		}

		/// <summary>
		/// In-memory ProcessStatus search by ProcessStatusID.
		/// </summary>
		public ProcessStatus GetProcessStatusFromDataSet(int ProcessStatusID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProcessStatus"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProcessStatus.Properties.ProcessStatusID]).ToString() == ProcessStatusID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProcessStatus(this, row);
		}
		
		public ProcessStatusCollection GetProcessStatusCollection()
		{
			return GetProcessStatusCollection(FetchPath.ProcessStatus);
		}

		/// <summary>
		/// Loads ProcessStatus rows and wraps them.
		/// </summary>
		public ProcessStatusCollection GetProcessStatusCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessStatus.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProcessStatus.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProcessStatusCollection collection = new ProcessStatusCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessStatus(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working ProcessStatus rows.
		/// </summary>
		public ProcessStatusCollection GetProcessStatusCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProcessStatus.EntityName);

			ProcessStatusCollection collection = new ProcessStatusCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessStatus(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an ordering link between two ProcessToWorkflowAssignment parents, one set as
		/// predecessor and one as successor; the same object for both is not rejected here.
		/// </summary>
		public ProcessToProcessAssignment NewProcessToProcessAssignment(ProcessToWorkflowAssignment parentProcessToWorkflowAssignment_by_PredecessorProcessID, ProcessToWorkflowAssignment parentProcessToWorkflowAssignment_by_SuccessorProcessID)
		{
			DataRow row = this.DataSet.Tables["ProcessToProcessAssignment"].NewRow();
			this.DataSet.Tables["ProcessToProcessAssignment"].Rows.Add(row);
			ProcessToProcessAssignment instance = new ProcessToProcessAssignment(this, row);
			
			instance.ProcessToWorkflowAssignment_by_PredecessorProcessID = parentProcessToWorkflowAssignment_by_PredecessorProcessID;
			instance.ProcessToWorkflowAssignment_by_SuccessorProcessID = parentProcessToWorkflowAssignment_by_SuccessorProcessID;
		
			return instance;
		}

		/// <summary>
		/// One ProcessToProcessAssignment from the database, or null.
		/// </summary>
		public ProcessToProcessAssignment GetProcessToProcessAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProcessToProcessAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProcessToProcessAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by ProcessToProcessAssignmentID.
		/// </summary>
		public ProcessToProcessAssignment GetProcessToProcessAssignmentFromDataSet(int ProcessToProcessAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProcessToProcessAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProcessToProcessAssignment.Properties.ProcessToProcessAssignmentID]).ToString() == ProcessToProcessAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProcessToProcessAssignment(this, row);
		}
		
		public ProcessToProcessAssignmentCollection GetProcessToProcessAssignmentCollection()
		{
			return GetProcessToProcessAssignmentCollection(FetchPath.ProcessToProcessAssignment);
		}

		/// <summary>
		/// Query-backed ProcessToProcessAssignment collection.
		/// </summary>
		public ProcessToProcessAssignmentCollection GetProcessToProcessAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessToProcessAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProcessToProcessAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProcessToProcessAssignmentCollection collection = new ProcessToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessToProcessAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set ProcessToProcessAssignment collection.
		/// </summary>
		public ProcessToProcessAssignmentCollection GetProcessToProcessAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProcessToProcessAssignment.EntityName);

			ProcessToProcessAssignmentCollection collection = new ProcessToProcessAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessToProcessAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ProcessToWorkflowAssignment with a SqlDecimal ProcessDuration, which may be
		/// SqlDecimal.Null, and three parents: group assignment, status and workflow.
		/// </summary>
		public ProcessToWorkflowAssignment NewProcessToWorkflowAssignment(SqlDecimal ProcessDuration, ProcessGroupToProcessAssignment parentProcessGroupToProcessAssignment, ProcessStatus parentProcessStatus, Workflow parentWorkflow)
		{
			DataRow row = this.DataSet.Tables["ProcessToWorkflowAssignment"].NewRow();
			this.DataSet.Tables["ProcessToWorkflowAssignment"].Rows.Add(row);
			ProcessToWorkflowAssignment instance = new ProcessToWorkflowAssignment(this, row);
			
			instance.ProcessDuration = ProcessDuration;
			instance.ProcessGroupToProcessAssignment = parentProcessGroupToProcessAssignment;
			instance.ProcessStatus = parentProcessStatus;
			instance.Workflow = parentWorkflow;
		
			return instance;
		}

		/// <summary>
		/// One ProcessToWorkflowAssignment from the database, or null.
		/// </summary>
		public ProcessToWorkflowAssignment GetProcessToWorkflowAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessToWorkflowAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProcessToWorkflowAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProcessToWorkflowAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by ProcessToWorkflowAssignmentID; first match in table order.
		/// </summary>
		public ProcessToWorkflowAssignment GetProcessToWorkflowAssignmentFromDataSet(int ProcessToWorkflowAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProcessToWorkflowAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProcessToWorkflowAssignment.Properties.ProcessToWorkflowAssignmentID]).ToString() == ProcessToWorkflowAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProcessToWorkflowAssignment(this, row);
		}
		
		public ProcessToWorkflowAssignmentCollection GetProcessToWorkflowAssignmentCollection()
		{
			return GetProcessToWorkflowAssignmentCollection(FetchPath.ProcessToWorkflowAssignment);
		}

		/// <summary>
		/// Loads ProcessToWorkflowAssignment rows and wraps them.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection GetProcessToWorkflowAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProcessToWorkflowAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProcessToWorkflowAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessToWorkflowAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working ProcessToWorkflowAssignment rows.
		/// </summary>
		public ProcessToWorkflowAssignmentCollection GetProcessToWorkflowAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProcessToWorkflowAssignment.EntityName);

			ProcessToWorkflowAssignmentCollection collection = new ProcessToWorkflowAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProcessToWorkflowAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ProductConsiderList row tied to a TJProduct.
		/// </summary>
		public ProductConsiderList NewProductConsiderList(TJProduct parentTJProduct)
		{
			DataRow row = this.DataSet.Tables["ProductConsiderList"].NewRow();
			this.DataSet.Tables["ProductConsiderList"].Rows.Add(row);
			ProductConsiderList instance = new ProductConsiderList(this, row);
			
			instance.TJProduct = parentTJProduct;
		
			return instance;
		}

		/// <summary>
		/// One ProductConsiderList from the database, or null.
		/// </summary>
		public ProductConsiderList GetProductConsiderList(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductConsiderList.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProductConsiderList.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProductConsiderList(this, row);
		}

		/// <summary>
		/// The in-memory key for ProductConsiderList is its ProductID column, compared as int text
		/// with the argument.
		/// </summary>
		public ProductConsiderList GetProductConsiderListFromDataSet(int ProductID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProductConsiderList"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProductConsiderList.Properties.ProductID]).ToString() == ProductID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProductConsiderList(this, row);
		}
		
		public ProductConsiderListCollection GetProductConsiderListCollection()
		{
			return GetProductConsiderListCollection(FetchPath.ProductConsiderList);
		}

		/// <summary>
		/// Query-backed ProductConsiderList collection.
		/// </summary>
		public ProductConsiderListCollection GetProductConsiderListCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductConsiderList.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProductConsiderList.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProductConsiderListCollection collection = new ProductConsiderListCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductConsiderList(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set ProductConsiderList collection.
		/// </summary>
		public ProductConsiderListCollection GetProductConsiderListCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProductConsiderList.EntityName);

			ProductConsiderListCollection collection = new ProductConsiderListCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductConsiderList(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ProductGrouping with a caller-supplied ProductGroupingID, so it can be found
		/// by that ID at once.
		/// </summary>
		public ProductGrouping NewProductGrouping(int ProductGroupingID)
		{
			DataRow row = this.DataSet.Tables["ProductGrouping"].NewRow();
			this.DataSet.Tables["ProductGrouping"].Rows.Add(row);
			ProductGrouping instance = new ProductGrouping(this, row);
			
			instance.ProductGroupingID = ProductGroupingID;
		
			return instance;
		}

		/// <summary>
		/// One ProductGrouping from the database, or null.
		/// </summary>
		public ProductGrouping GetProductGrouping(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductGrouping.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProductGrouping.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProductGrouping(this, row);
		}

		/// <summary>
		/// In-memory ProductGrouping search by ProductGroupingID.
		/// </summary>
		public ProductGrouping GetProductGroupingFromDataSet(int ProductGroupingID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProductGrouping"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProductGrouping.Properties.ProductGroupingID]).ToString() == ProductGroupingID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProductGrouping(this, row);
		}
		
		public ProductGroupingCollection GetProductGroupingCollection()
		{
			return GetProductGroupingCollection(FetchPath.ProductGrouping);
		}

		/// <summary>
		/// Loads ProductGrouping rows and wraps them.
		/// </summary>
		public ProductGroupingCollection GetProductGroupingCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductGrouping.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProductGrouping.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProductGroupingCollection collection = new ProductGroupingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductGrouping(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working ProductGrouping rows.
		/// </summary>
		public ProductGroupingCollection GetProductGroupingCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProductGrouping.EntityName);

			ProductGroupingCollection collection = new ProductGroupingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductGrouping(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ProductionRun with a caller-supplied ProductionRunID and nothing else.
		/// </summary>
		public ProductionRun NewProductionRun(int ProductionRunID)
		{
			DataRow row = this.DataSet.Tables["ProductionRun"].NewRow();
			this.DataSet.Tables["ProductionRun"].Rows.Add(row);
			ProductionRun instance = new ProductionRun(this, row);
			
			instance.ProductionRunID = ProductionRunID;
		
			return instance;
		}

		/// <summary>
		/// One ProductionRun from the database, or null.
		/// </summary>
		public ProductionRun GetProductionRun(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductionRun.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProductionRun.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProductionRun(this, row);
		}

		/// <summary>
		/// In-memory ProductionRun search by ProductionRunID; duplicates resolve to the earliest
		/// row.
		/// </summary>
		public ProductionRun GetProductionRunFromDataSet(int ProductionRunID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProductionRun"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProductionRun.Properties.ProductionRunID]).ToString() == ProductionRunID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProductionRun(this, row);
		}
		
		public ProductionRunCollection GetProductionRunCollection()
		{
			return GetProductionRunCollection(FetchPath.ProductionRun);
		}

		/// <summary>
		/// Query-backed ProductionRun collection.
		/// </summary>
		public ProductionRunCollection GetProductionRunCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductionRun.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProductionRun.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProductionRunCollection collection = new ProductionRunCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductionRun(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set ProductionRun collection.
		/// </summary>
		public ProductionRunCollection GetProductionRunCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProductionRun.EntityName);

			ProductionRunCollection collection = new ProductionRunCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductionRun(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless ProductionRunSeq factory.
		/// </summary>
		public ProductionRunSeq NewProductionRunSeq()
		{
			DataRow row = this.DataSet.Tables["ProductionRunSeq"].NewRow();
			this.DataSet.Tables["ProductionRunSeq"].Rows.Add(row);
			ProductionRunSeq instance = new ProductionRunSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One ProductionRunSeq from the database.
		/// </summary>
		public ProductionRunSeq GetProductionRunSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductionRunSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProductionRunSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProductionRunSeq(this, row);
		}

		/// <summary>
		/// In-memory ProductionRunSeq search by sequence.
		/// </summary>
		public ProductionRunSeq GetProductionRunSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProductionRunSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProductionRunSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProductionRunSeq(this, row);
		}
		
		public ProductionRunSeqCollection GetProductionRunSeqCollection()
		{
			return GetProductionRunSeqCollection(FetchPath.ProductionRunSeq);
		}

		/// <summary>
		/// Loads ProductionRunSeq rows and wraps them.
		/// </summary>
		public ProductionRunSeqCollection GetProductionRunSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductionRunSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProductionRunSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProductionRunSeqCollection collection = new ProductionRunSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductionRunSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working ProductionRunSeq rows.
		/// </summary>
		public ProductionRunSeqCollection GetProductionRunSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProductionRunSeq.EntityName);

			ProductionRunSeqCollection collection = new ProductionRunSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductionRunSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty ProductSeries row.
		/// </summary>
		public ProductSeries NewProductSeries()
		{
			DataRow row = this.DataSet.Tables["ProductSeries"].NewRow();
			this.DataSet.Tables["ProductSeries"].Rows.Add(row);
			ProductSeries instance = new ProductSeries(this, row);
			
			return instance;
		}


		/// <summary>
		/// One ProductSeries from the database, or null.
		/// </summary>
		public ProductSeries GetProductSeries(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductSeries.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProductSeries.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProductSeries(this, row);
		}

		/// <summary>
		/// In-memory ProductSeries search by ProductSeriesID.
		/// </summary>
		public ProductSeries GetProductSeriesFromDataSet(int ProductSeriesID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProductSeries"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProductSeries.Properties.ProductSeriesID]).ToString() == ProductSeriesID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProductSeries(this, row);
		}
		
		public ProductSeriesCollection GetProductSeriesCollection()
		{
			return GetProductSeriesCollection(FetchPath.ProductSeries);
		}

		/// <summary>
		/// Query-backed ProductSeries collection.
		/// </summary>
		public ProductSeriesCollection GetProductSeriesCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProductSeries.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProductSeries.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProductSeriesCollection collection = new ProductSeriesCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductSeries(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set ProductSeries collection.
		/// </summary>
		public ProductSeriesCollection GetProductSeriesCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProductSeries.EntityName);

			ProductSeriesCollection collection = new ProductSeriesCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProductSeries(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a Project with a caller-supplied ProjectID and its ProjectGrouping parent.
		/// </summary>
		public Project NewProject(int ProjectID, ProjectGrouping parentProjectGrouping)
		{
			DataRow row = this.DataSet.Tables["Project"].NewRow();
			this.DataSet.Tables["Project"].Rows.Add(row);
			Project instance = new Project(this, row);
			
			instance.ProjectID = ProjectID;
			instance.ProjectGrouping = parentProjectGrouping;
		
			return instance;
		}

		/// <summary>
		/// One Project from the database, or null.
		/// </summary>
		public Project GetProject(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Project.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Project.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Project(this, row);
		}

		/// <summary>
		/// In-memory Project search by ProjectID.
		/// </summary>
		public Project GetProjectFromDataSet(int ProjectID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Project"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Project.Properties.ProjectID]).ToString() == ProjectID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Project(this, row);
		}
		
		public ProjectCollection GetProjectCollection()
		{
			return GetProjectCollection(FetchPath.Project);
		}

		/// <summary>
		/// Loads Project rows and wraps them.
		/// </summary>
		public ProjectCollection GetProjectCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Project.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Project.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProjectCollection collection = new ProjectCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Project(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working Project rows.
		/// </summary>
		public ProjectCollection GetProjectCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Project.EntityName);

			ProjectCollection collection = new ProjectCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Project(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a ProjectGrouping whose key column is Uid, supplied by the caller.
		/// </summary>
		public ProjectGrouping NewProjectGrouping(int Uid)
		{
			DataRow row = this.DataSet.Tables["ProjectGrouping"].NewRow();
			this.DataSet.Tables["ProjectGrouping"].Rows.Add(row);
			ProjectGrouping instance = new ProjectGrouping(this, row);
			
			instance.Uid = Uid;
		
			return instance;
		}

		/// <summary>
		/// One ProjectGrouping from the database, or null.
		/// </summary>
		public ProjectGrouping GetProjectGrouping(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProjectGrouping.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProjectGrouping.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProjectGrouping(this, row);
		}

		/// <summary>
		/// In-memory ProjectGrouping search by Uid, compared as int text.
		/// </summary>
		public ProjectGrouping GetProjectGroupingFromDataSet(int Uid)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProjectGrouping"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProjectGrouping.Properties.Uid]).ToString() == Uid.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProjectGrouping(this, row);
		}
		
		public ProjectGroupingCollection GetProjectGroupingCollection()
		{
			return GetProjectGroupingCollection(FetchPath.ProjectGrouping);
		}

		/// <summary>
		/// Query-backed ProjectGrouping collection.
		/// </summary>
		public ProjectGroupingCollection GetProjectGroupingCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProjectGrouping.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProjectGrouping.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProjectGroupingCollection collection = new ProjectGroupingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProjectGrouping(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set ProjectGrouping collection.
		/// </summary>
		public ProjectGroupingCollection GetProjectGroupingCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProjectGrouping.EntityName);

			ProjectGroupingCollection collection = new ProjectGroupingCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProjectGrouping(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless ProjectGroupingSeq factory.
		/// </summary>
		public ProjectGroupingSeq NewProjectGroupingSeq()
		{
			DataRow row = this.DataSet.Tables["ProjectGroupingSeq"].NewRow();
			this.DataSet.Tables["ProjectGroupingSeq"].Rows.Add(row);
			ProjectGroupingSeq instance = new ProjectGroupingSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One ProjectGroupingSeq from the database.
		/// </summary>
		public ProjectGroupingSeq GetProjectGroupingSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProjectGroupingSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProjectGroupingSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProjectGroupingSeq(this, row);
		}

		/// <summary>
		/// In-memory ProjectGroupingSeq search by sequence.
		/// </summary>
		public ProjectGroupingSeq GetProjectGroupingSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProjectGroupingSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProjectGroupingSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProjectGroupingSeq(this, row);
		}
		
		public ProjectGroupingSeqCollection GetProjectGroupingSeqCollection()
		{
			return GetProjectGroupingSeqCollection(FetchPath.ProjectGroupingSeq);
		}

		/// <summary>
		/// Loads ProjectGroupingSeq rows and wraps them.
		/// </summary>
		public ProjectGroupingSeqCollection GetProjectGroupingSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProjectGroupingSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProjectGroupingSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProjectGroupingSeqCollection collection = new ProjectGroupingSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProjectGroupingSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working ProjectGroupingSeq rows.
		/// </summary>
		public ProjectGroupingSeqCollection GetProjectGroupingSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProjectGroupingSeq.EntityName);

			ProjectGroupingSeqCollection collection = new ProjectGroupingSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProjectGroupingSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless ProjectSeq factory.
		/// </summary>
		public ProjectSeq NewProjectSeq()
		{
			DataRow row = this.DataSet.Tables["ProjectSeq"].NewRow();
			this.DataSet.Tables["ProjectSeq"].Rows.Add(row);
			ProjectSeq instance = new ProjectSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One ProjectSeq from the database, or null.
		/// </summary>
		public ProjectSeq GetProjectSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProjectSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.ProjectSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new ProjectSeq(this, row);
		}

		/// <summary>
		/// In-memory ProjectSeq search by sequence.
		/// </summary>
		public ProjectSeq GetProjectSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["ProjectSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.ProjectSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new ProjectSeq(this, row);
		}
		
		public ProjectSeqCollection GetProjectSeqCollection()
		{
			return GetProjectSeqCollection(FetchPath.ProjectSeq);
		}

		/// <summary>
		/// Query-backed ProjectSeq collection.
		/// </summary>
		public ProjectSeqCollection GetProjectSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.ProjectSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.ProjectSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			ProjectSeqCollection collection = new ProjectSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProjectSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set ProjectSeq collection.
		/// </summary>
		public ProjectSeqCollection GetProjectSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.ProjectSeq.EntityName);

			ProjectSeqCollection collection = new ProjectSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new ProjectSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty Role row; no column is set by this method.
		/// </summary>
		public Role NewRole()
		{
			DataRow row = this.DataSet.Tables["Role"].NewRow();
			this.DataSet.Tables["Role"].Rows.Add(row);
			Role instance = new Role(this, row);
			
			return instance;
		}


		/// <summary>
		/// One Role from the database, or null.
		/// </summary>
		public Role GetRole(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Role.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Role.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Role(this, row);
		}

		/// <summary>
		/// In-memory Role search by RoleID; the scan visits every earlier row, so a DBNull key on
		/// any of them throws.
		/// </summary>
		public Role GetRoleFromDataSet(int RoleID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Role"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Role.Properties.RoleID]).ToString() == RoleID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Role(this, row);
		}
		
		public RoleCollection GetRoleCollection()
		{
			return GetRoleCollection(FetchPath.Role);
		}

		/// <summary>
		/// Loads Role rows and wraps them.
		/// </summary>
		public RoleCollection GetRoleCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Role.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Role.EntityName);

			if (rows == null)
			{
				return null;	
			}

			RoleCollection collection = new RoleCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Role(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working Role rows.
		/// </summary>
		public RoleCollection GetRoleCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Role.EntityName);

			RoleCollection collection = new RoleCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Role(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless SessionSeq factory.
		/// </summary>
		public SessionSeq NewSessionSeq()
		{
			DataRow row = this.DataSet.Tables["SessionSeq"].NewRow();
			this.DataSet.Tables["SessionSeq"].Rows.Add(row);
			SessionSeq instance = new SessionSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One SessionSeq from the database.
		/// </summary>
		public SessionSeq GetSessionSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.SessionSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.SessionSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new SessionSeq(this, row);
		}

		/// <summary>
		/// In-memory SessionSeq search by sequence.
		/// </summary>
		public SessionSeq GetSessionSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["SessionSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.SessionSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new SessionSeq(this, row);
		}
		
		public SessionSeqCollection GetSessionSeqCollection()
		{
			return GetSessionSeqCollection(FetchPath.SessionSeq);
		}

		/// <summary>
		/// Query-backed SessionSeq collection.
		/// </summary>
		public SessionSeqCollection GetSessionSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.SessionSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.SessionSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			SessionSeqCollection collection = new SessionSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new SessionSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set SessionSeq collection.
		/// </summary>
		public SessionSeqCollection GetSessionSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.SessionSeq.EntityName);

			SessionSeqCollection collection = new SessionSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new SessionSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a Site with a caller-supplied SiteID and its Project parent.
		/// </summary>
		public Site NewSite(int SiteID, Project parentProject)
		{
			DataRow row = this.DataSet.Tables["Site"].NewRow();
			this.DataSet.Tables["Site"].Rows.Add(row);
			Site instance = new Site(this, row);
			
			instance.SiteID = SiteID;
			instance.Project = parentProject;
		
			return instance;
		}

		/// <summary>
		/// One Site from the database, or null.
		/// </summary>
		public Site GetSite(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Site.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Site.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Site(this, row);
		}

		/// <summary>
		/// In-memory Site search by SiteID.
		/// </summary>
		public Site GetSiteFromDataSet(int SiteID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Site"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Site.Properties.SiteID]).ToString() == SiteID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Site(this, row);
		}
		
		public SiteCollection GetSiteCollection()
		{
			return GetSiteCollection(FetchPath.Site);
		}

		/// <summary>
		/// Loads Site rows and wraps them.
		/// </summary>
		public SiteCollection GetSiteCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Site.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Site.EntityName);

			if (rows == null)
			{
				return null;	
			}

			SiteCollection collection = new SiteCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Site(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working Site rows.
		/// </summary>
		public SiteCollection GetSiteCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Site.EntityName);

			SiteCollection collection = new SiteCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Site(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless SiteSeq factory.
		/// </summary>
		public SiteSeq NewSiteSeq()
		{
			DataRow row = this.DataSet.Tables["SiteSeq"].NewRow();
			this.DataSet.Tables["SiteSeq"].Rows.Add(row);
			SiteSeq instance = new SiteSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One SiteSeq from the database.
		/// </summary>
		public SiteSeq GetSiteSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.SiteSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.SiteSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new SiteSeq(this, row);
		}

		/// <summary>
		/// In-memory SiteSeq search by sequence.
		/// </summary>
		public SiteSeq GetSiteSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["SiteSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.SiteSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new SiteSeq(this, row);
		}
		
		public SiteSeqCollection GetSiteSeqCollection()
		{
			return GetSiteSeqCollection(FetchPath.SiteSeq);
		}

		/// <summary>
		/// Query-backed SiteSeq collection.
		/// </summary>
		public SiteSeqCollection GetSiteSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.SiteSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.SiteSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			SiteSeqCollection collection = new SiteSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new SiteSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set SiteSeq collection.
		/// </summary>
		public SiteSeqCollection GetSiteSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.SiteSeq.EntityName);

			SiteSeqCollection collection = new SiteSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new SiteSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty State row.
		/// </summary>
		public State NewState()
		{
			DataRow row = this.DataSet.Tables["State"].NewRow();
			this.DataSet.Tables["State"].Rows.Add(row);
			State instance = new State(this, row);
			
			return instance;
		}


		/// <summary>
		/// One State from the database, or null.
		/// </summary>
		public State GetState(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.State.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.State.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new State(this, row);
		}

		/// <summary>
		/// In-memory State search by StateID.
		/// </summary>
		public State GetStateFromDataSet(int StateID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["State"].Rows)
			{
                 if(((int)tmpRow[FetchPath.State.Properties.StateID]).ToString() == StateID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new State(this, row);
		}
		
		public StateCollection GetStateCollection()
		{
			return GetStateCollection(FetchPath.State);
		}

		/// <summary>
		/// Loads State rows and wraps them.
		/// </summary>
		public StateCollection GetStateCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.State.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.State.EntityName);

			if (rows == null)
			{
				return null;	
			}

			StateCollection collection = new StateCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new State(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working State rows.
		/// </summary>
		public StateCollection GetStateCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.State.EntityName);

			StateCollection collection = new StateCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new State(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty Status row.
		/// </summary>
		public Status NewStatus()
		{
			DataRow row = this.DataSet.Tables["Status"].NewRow();
			this.DataSet.Tables["Status"].Rows.Add(row);
			Status instance = new Status(this, row);
			
			return instance;
		}


		/// <summary>
		/// One Status from the database, or null.
		/// </summary>
		public Status GetStatus(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Status.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Status.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Status(this, row);
		}

		/// <summary>
		/// In-memory Status search by StatusID.
		/// </summary>
		public Status GetStatusFromDataSet(int StatusID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Status"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Status.Properties.StatusID]).ToString() == StatusID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Status(this, row);
		}
		
		public StatusCollection GetStatusCollection()
		{
			return GetStatusCollection(FetchPath.Status);
		}

		/// <summary>
		/// Query-backed Status collection.
		/// </summary>
		public StatusCollection GetStatusCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Status.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Status.EntityName);

			if (rows == null)
			{
				return null;	
			}

			StatusCollection collection = new StatusCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Status(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set Status collection.
		/// </summary>
		public StatusCollection GetStatusCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Status.EntityName);

			StatusCollection collection = new StatusCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Status(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a TJProduct whose ProductID key is supplied by the caller, so
		/// GetTJProductFromDataSet can find it straight away.
		/// </summary>
		public TJProduct NewTJProduct(int ProductID)
		{
			DataRow row = this.DataSet.Tables["TJProduct"].NewRow();
			this.DataSet.Tables["TJProduct"].Rows.Add(row);
			TJProduct instance = new TJProduct(this, row);
			
			instance.ProductID = ProductID;
		
			return instance;
		}

		/// <summary>
		/// One TJProduct from the database, or null.
		/// </summary>
		public TJProduct GetTJProduct(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.TJProduct.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.TJProduct.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new TJProduct(this, row);
		}

		/// <summary>
		/// In-memory TJProduct search by ProductID.
		/// </summary>
		public TJProduct GetTJProductFromDataSet(int ProductID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["TJProduct"].Rows)
			{
                 if(((int)tmpRow[FetchPath.TJProduct.Properties.ProductID]).ToString() == ProductID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new TJProduct(this, row);
		}
		
		public TJProductCollection GetTJProductCollection()
		{
			return GetTJProductCollection(FetchPath.TJProduct);
		}

		/// <summary>
		/// Loads TJProduct rows and wraps them.
		/// </summary>
		public TJProductCollection GetTJProductCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.TJProduct.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.TJProduct.EntityName);

			if (rows == null)
			{
				return null;	
			}

			TJProductCollection collection = new TJProductCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new TJProduct(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working TJProduct rows.
		/// </summary>
		public TJProductCollection GetTJProductCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.TJProduct.EntityName);

			TJProductCollection collection = new TJProductCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new TJProduct(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty TJProductItem row.
		/// </summary>
		public TJProductItem NewTJProductItem()
		{
			DataRow row = this.DataSet.Tables["TJProductItem"].NewRow();
			this.DataSet.Tables["TJProductItem"].Rows.Add(row);
			TJProductItem instance = new TJProductItem(this, row);
			
			return instance;
		}


		/// <summary>
		/// One TJProductItem from the database, or null.
		/// </summary>
		public TJProductItem GetTJProductItem(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.TJProductItem.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.TJProductItem.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new TJProductItem(this, row);
		}

		/// <summary>
		/// In-memory TJProductItem search by ProductItemID.
		/// </summary>
		public TJProductItem GetTJProductItemFromDataSet(int ProductItemID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["TJProductItem"].Rows)
			{
                 if(((int)tmpRow[FetchPath.TJProductItem.Properties.ProductItemID]).ToString() == ProductItemID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new TJProductItem(this, row);
		}
		
		public TJProductItemCollection GetTJProductItemCollection()
		{
			return GetTJProductItemCollection(FetchPath.TJProductItem);
		}

		/// <summary>
		/// Query-backed TJProductItem collection.
		/// </summary>
		public TJProductItemCollection GetTJProductItemCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.TJProductItem.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.TJProductItem.EntityName);

			if (rows == null)
			{
				return null;	
			}

			TJProductItemCollection collection = new TJProductItemCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new TJProductItem(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set TJProductItem collection.
		/// </summary>
		public TJProductItemCollection GetTJProductItemCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.TJProductItem.EntityName);

			TJProductItemCollection collection = new TJProductItemCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new TJProductItem(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// UnitOfMeasure is keyed by a caller-supplied string UnitOfMeasureID.
		/// </summary>
		public UnitOfMeasure NewUnitOfMeasure(string UnitOfMeasureID)
		{
			DataRow row = this.DataSet.Tables["UnitOfMeasure"].NewRow();
			this.DataSet.Tables["UnitOfMeasure"].Rows.Add(row);
			UnitOfMeasure instance = new UnitOfMeasure(this, row);
			
			instance.UnitOfMeasureID = UnitOfMeasureID;
		
			return instance;
		}

		/// <summary>
		/// One UnitOfMeasure from the database, or null.
		/// </summary>
		public UnitOfMeasure GetUnitOfMeasure(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.UnitOfMeasure.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.UnitOfMeasure.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new UnitOfMeasure(this, row);
		}

		/// <summary>
		/// String-keyed in-memory lookup with the same rules as the Precision lookup: ordinal,
		/// case-sensitive equality, a NullReferenceException for a null argument, and
		/// InvalidCastException for a DBNull cell.
		/// </summary>
		public UnitOfMeasure GetUnitOfMeasureFromDataSet(string UnitOfMeasureID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["UnitOfMeasure"].Rows)
			{
                 if(((string)tmpRow[FetchPath.UnitOfMeasure.Properties.UnitOfMeasureID]).ToString() == UnitOfMeasureID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new UnitOfMeasure(this, row);
		}
		
		public UnitOfMeasureCollection GetUnitOfMeasureCollection()
		{
			return GetUnitOfMeasureCollection(FetchPath.UnitOfMeasure);
		}

		/// <summary>
		/// Loads UnitOfMeasure rows and wraps them.
		/// </summary>
		public UnitOfMeasureCollection GetUnitOfMeasureCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.UnitOfMeasure.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.UnitOfMeasure.EntityName);

			if (rows == null)
			{
				return null;	
			}

			UnitOfMeasureCollection collection = new UnitOfMeasureCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new UnitOfMeasure(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working UnitOfMeasure rows.
		/// </summary>
		public UnitOfMeasureCollection GetUnitOfMeasureCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.UnitOfMeasure.EntityName);

			UnitOfMeasureCollection collection = new UnitOfMeasureCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new UnitOfMeasure(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a User with UserName, Password and a SqlBoolean IsActive that may be True, False
		/// or SqlBoolean.Null; the values are assigned in that order through the wrapper.
		/// </summary>
		public User NewUser(string UserName, string Password, SqlBoolean IsActive)
		{
			DataRow row = this.DataSet.Tables["User"].NewRow();
			this.DataSet.Tables["User"].Rows.Add(row);
			User instance = new User(this, row);
			
			instance.UserName = UserName;
			instance.Password = Password;
			instance.IsActive = IsActive;
		
			return instance;
		}

		/// <summary>
		/// One User from the database, or null.
		/// </summary>
		public User GetUser(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.User.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.User.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new User(this, row);
		}

		/// <summary>
		/// In-memory User search by UserID; first match in table order.
		/// </summary>
		public User GetUserFromDataSet(int UserID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["User"].Rows)
			{
                 if(((int)tmpRow[FetchPath.User.Properties.UserID]).ToString() == UserID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new User(this, row);
		}
		
		public UserCollection GetUserCollection()
		{
			return GetUserCollection(FetchPath.User);
		}

		/// <summary>
		/// Query-backed User collection.
		/// </summary>
		public UserCollection GetUserCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.User.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.User.EntityName);

			if (rows == null)
			{
				return null;	
			}

			UserCollection collection = new UserCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new User(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set User collection.
		/// </summary>
		public UserCollection GetUserCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.User.EntityName);

			UserCollection collection = new UserCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new User(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates the assignment of a User to a PermissionGroup; the group parent is set before
		/// the user.
		/// </summary>
		public UserPermissionGroupAssignment NewUserPermissionGroupAssignment(PermissionGroup parentPermissionGroup, User parentUser)
		{
			DataRow row = this.DataSet.Tables["UserPermissionGroupAssignment"].NewRow();
			this.DataSet.Tables["UserPermissionGroupAssignment"].Rows.Add(row);
			UserPermissionGroupAssignment instance = new UserPermissionGroupAssignment(this, row);
			
			instance.PermissionGroup = parentPermissionGroup;
			instance.User = parentUser;
		
			return instance;
		}

		/// <summary>
		/// One UserPermissionGroupAssignment from the database, or null.
		/// </summary>
		public UserPermissionGroupAssignment GetUserPermissionGroupAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.UserPermissionGroupAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.UserPermissionGroupAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new UserPermissionGroupAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by UserPermissionGroupAssignmentID.
		/// </summary>
		public UserPermissionGroupAssignment GetUserPermissionGroupAssignmentFromDataSet(int UserPermissionGroupAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["UserPermissionGroupAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.UserPermissionGroupAssignment.Properties.UserPermissionGroupAssignmentID]).ToString() == UserPermissionGroupAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new UserPermissionGroupAssignment(this, row);
		}
		
		public UserPermissionGroupAssignmentCollection GetUserPermissionGroupAssignmentCollection()
		{
			return GetUserPermissionGroupAssignmentCollection(FetchPath.UserPermissionGroupAssignment);
		}

		/// <summary>
		/// Loads UserPermissionGroupAssignment rows and wraps them.
		/// </summary>
		public UserPermissionGroupAssignmentCollection GetUserPermissionGroupAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.UserPermissionGroupAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.UserPermissionGroupAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			UserPermissionGroupAssignmentCollection collection = new UserPermissionGroupAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new UserPermissionGroupAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working UserPermissionGroupAssignment rows.
		/// </summary>
		public UserPermissionGroupAssignmentCollection GetUserPermissionGroupAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.UserPermissionGroupAssignment.EntityName);

			UserPermissionGroupAssignmentCollection collection = new UserPermissionGroupAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new UserPermissionGroupAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a UserRoleAssignment with four SqlBoolean flags plus Role and User parents. The
		/// update flag is spelled PersmissionUpdate in both the parameter and the property, so code
		/// setting it must use that spelling.
		/// </summary>
		public UserRoleAssignment NewUserRoleAssignment(SqlBoolean PermissionRead, SqlBoolean PermissionCreate, SqlBoolean PersmissionUpdate, SqlBoolean PermissionDelete, Role parentRole, User parentUser)
		{
			DataRow row = this.DataSet.Tables["UserRoleAssignment"].NewRow();
			this.DataSet.Tables["UserRoleAssignment"].Rows.Add(row);
			UserRoleAssignment instance = new UserRoleAssignment(this, row);
			
			instance.PermissionRead = PermissionRead;
			instance.PermissionCreate = PermissionCreate;
			instance.PersmissionUpdate = PersmissionUpdate;
			instance.PermissionDelete = PermissionDelete;
			instance.Role = parentRole;
			instance.User = parentUser;
		
			return instance;
		}

		/// <summary>
		/// One UserRoleAssignment from the database, or null.
		/// </summary>
		public UserRoleAssignment GetUserRoleAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.UserRoleAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.UserRoleAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new UserRoleAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by UserRoleAssignmentID.
		/// </summary>
		public UserRoleAssignment GetUserRoleAssignmentFromDataSet(int UserRoleAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["UserRoleAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.UserRoleAssignment.Properties.UserRoleAssignmentID]).ToString() == UserRoleAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new UserRoleAssignment(this, row);
		}
		
		public UserRoleAssignmentCollection GetUserRoleAssignmentCollection()
		{
			return GetUserRoleAssignmentCollection(FetchPath.UserRoleAssignment);
		}

		/// <summary>
		/// Query-backed UserRoleAssignment collection.
		/// </summary>
		public UserRoleAssignmentCollection GetUserRoleAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.UserRoleAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.UserRoleAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			UserRoleAssignmentCollection collection = new UserRoleAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new UserRoleAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set UserRoleAssignment collection.
		/// </summary>
		public UserRoleAssignmentCollection GetUserRoleAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.UserRoleAssignment.EntityName);

			UserRoleAssignmentCollection collection = new UserRoleAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new UserRoleAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an empty Workflow row.
		/// </summary>
		public Workflow NewWorkflow()
		{
			DataRow row = this.DataSet.Tables["Workflow"].NewRow();
			this.DataSet.Tables["Workflow"].Rows.Add(row);
			Workflow instance = new Workflow(this, row);
			
			return instance;
		}


		/// <summary>
		/// One Workflow from the database, or null.
		/// </summary>
		public Workflow GetWorkflow(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Workflow.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.Workflow.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new Workflow(this, row);
		}

		/// <summary>
		/// In-memory Workflow search by WorkflowID.
		/// </summary>
		public Workflow GetWorkflowFromDataSet(int WorkflowID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["Workflow"].Rows)
			{
                 if(((int)tmpRow[FetchPath.Workflow.Properties.WorkflowID]).ToString() == WorkflowID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new Workflow(this, row);
		}
		
		public WorkflowCollection GetWorkflowCollection()
		{
			return GetWorkflowCollection(FetchPath.Workflow);
		}

		/// <summary>
		/// Loads Workflow rows and wraps them.
		/// </summary>
		public WorkflowCollection GetWorkflowCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.Workflow.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.Workflow.EntityName);

			if (rows == null)
			{
				return null;	
			}

			WorkflowCollection collection = new WorkflowCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Workflow(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working Workflow rows.
		/// </summary>
		public WorkflowCollection GetWorkflowCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.Workflow.EntityName);

			WorkflowCollection collection = new WorkflowCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new Workflow(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a WorkflowJobGroup with its name set.
		/// </summary>
		public WorkflowJobGroup NewWorkflowJobGroup(string WorkflowJobGroupName)
		{
			DataRow row = this.DataSet.Tables["WorkflowJobGroup"].NewRow();
			this.DataSet.Tables["WorkflowJobGroup"].Rows.Add(row);
			WorkflowJobGroup instance = new WorkflowJobGroup(this, row);
			
			instance.WorkflowJobGroupName = WorkflowJobGroupName;
		
			return instance;
		}

		/// <summary>
		/// One WorkflowJobGroup from the database, or null.
		/// </summary>
		public WorkflowJobGroup GetWorkflowJobGroup(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobGroup.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.WorkflowJobGroup.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobGroup(this, row);
		}

		/// <summary>
		/// In-memory WorkflowJobGroup search by WorkflowJobGroupID.
		/// </summary>
		public WorkflowJobGroup GetWorkflowJobGroupFromDataSet(int WorkflowJobGroupID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["WorkflowJobGroup"].Rows)
			{
                 if(((int)tmpRow[FetchPath.WorkflowJobGroup.Properties.WorkflowJobGroupID]).ToString() == WorkflowJobGroupID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobGroup(this, row);
		}
		
		public WorkflowJobGroupCollection GetWorkflowJobGroupCollection()
		{
			return GetWorkflowJobGroupCollection(FetchPath.WorkflowJobGroup);
		}

		/// <summary>
		/// Query-backed WorkflowJobGroup collection.
		/// </summary>
		public WorkflowJobGroupCollection GetWorkflowJobGroupCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobGroup.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.WorkflowJobGroup.EntityName);

			if (rows == null)
			{
				return null;	
			}

			WorkflowJobGroupCollection collection = new WorkflowJobGroupCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobGroup(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set WorkflowJobGroup collection.
		/// </summary>
		public WorkflowJobGroupCollection GetWorkflowJobGroupCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.WorkflowJobGroup.EntityName);

			WorkflowJobGroupCollection collection = new WorkflowJobGroupCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobGroup(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates the link between a JobLocation and a WorkflowJobGroup; the location parent is
		/// set first.
		/// </summary>
		public WorkflowJobGroupToJobLocationAssignment NewWorkflowJobGroupToJobLocationAssignment(JobLocation parentJobLocation, WorkflowJobGroup parentWorkflowJobGroup)
		{
			DataRow row = this.DataSet.Tables["WorkflowJobGroupToJobLocationAssignment"].NewRow();
			this.DataSet.Tables["WorkflowJobGroupToJobLocationAssignment"].Rows.Add(row);
			WorkflowJobGroupToJobLocationAssignment instance = new WorkflowJobGroupToJobLocationAssignment(this, row);
			
			instance.JobLocation = parentJobLocation;
			instance.WorkflowJobGroup = parentWorkflowJobGroup;
		
			return instance;
		}

		/// <summary>
		/// One WorkflowJobGroupToJobLocationAssignment from the database, or null.
		/// </summary>
		public WorkflowJobGroupToJobLocationAssignment GetWorkflowJobGroupToJobLocationAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobGroupToJobLocationAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.WorkflowJobGroupToJobLocationAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobGroupToJobLocationAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by WorkflowJobGroupToJobLocationAssignmentID.
		/// </summary>
		public WorkflowJobGroupToJobLocationAssignment GetWorkflowJobGroupToJobLocationAssignmentFromDataSet(int WorkflowJobGroupToJobLocationAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["WorkflowJobGroupToJobLocationAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.WorkflowJobGroupToJobLocationAssignment.Properties.WorkflowJobGroupToJobLocationAssignmentID]).ToString() == WorkflowJobGroupToJobLocationAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobGroupToJobLocationAssignment(this, row);
		}
		
		public WorkflowJobGroupToJobLocationAssignmentCollection GetWorkflowJobGroupToJobLocationAssignmentCollection()
		{
			return GetWorkflowJobGroupToJobLocationAssignmentCollection(FetchPath.WorkflowJobGroupToJobLocationAssignment);
		}

		/// <summary>
		/// Loads WorkflowJobGroupToJobLocationAssignment rows and wraps them.
		/// </summary>
		public WorkflowJobGroupToJobLocationAssignmentCollection GetWorkflowJobGroupToJobLocationAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobGroupToJobLocationAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.WorkflowJobGroupToJobLocationAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			WorkflowJobGroupToJobLocationAssignmentCollection collection = new WorkflowJobGroupToJobLocationAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobGroupToJobLocationAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working WorkflowJobGroupToJobLocationAssignment rows.
		/// </summary>
		public WorkflowJobGroupToJobLocationAssignmentCollection GetWorkflowJobGroupToJobLocationAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.WorkflowJobGroupToJobLocationAssignment.EntityName);

			WorkflowJobGroupToJobLocationAssignmentCollection collection = new WorkflowJobGroupToJobLocationAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobGroupToJobLocationAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates an assignment joining a WorkflowJobGroup, a WorkflowJobType and a Workflow, set
		/// in that order.
		/// </summary>
		public WorkflowJobGroupToWorkflowJobTypeAssignment NewWorkflowJobGroupToWorkflowJobTypeAssignment(WorkflowJobGroup parentWorkflowJobGroup, WorkflowJobType parentWorkflowJobType, Workflow parentWorkflow)
		{
			DataRow row = this.DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].NewRow();
			this.DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Rows.Add(row);
			WorkflowJobGroupToWorkflowJobTypeAssignment instance = new WorkflowJobGroupToWorkflowJobTypeAssignment(this, row);
			
			instance.WorkflowJobGroup = parentWorkflowJobGroup;
			instance.WorkflowJobType = parentWorkflowJobType;
			instance.Workflow = parentWorkflow;
		
			return instance;
		}

		/// <summary>
		/// One WorkflowJobGroupToWorkflowJobTypeAssignment from the database, or null.
		/// </summary>
		public WorkflowJobGroupToWorkflowJobTypeAssignment GetWorkflowJobGroupToWorkflowJobTypeAssignment(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobGroupToWorkflowJobTypeAssignment(this, row);
		}

		/// <summary>
		/// In-memory search by WorkflowJobGroupToWorkflowJobTypeAssignmentID.
		/// </summary>
		public WorkflowJobGroupToWorkflowJobTypeAssignment GetWorkflowJobGroupToWorkflowJobTypeAssignmentFromDataSet(int WorkflowJobGroupToWorkflowJobTypeAssignmentID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["WorkflowJobGroupToWorkflowJobTypeAssignment"].Rows)
			{
                 if(((int)tmpRow[FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.Properties.WorkflowJobGroupToWorkflowJobTypeAssignmentID]).ToString() == WorkflowJobGroupToWorkflowJobTypeAssignmentID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobGroupToWorkflowJobTypeAssignment(this, row);
		}
		
		public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection GetWorkflowJobGroupToWorkflowJobTypeAssignmentCollection()
		{
			return GetWorkflowJobGroupToWorkflowJobTypeAssignmentCollection(FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment);
		}

		/// <summary>
		/// Query-backed WorkflowJobGroupToWorkflowJobTypeAssignment collection.
		/// </summary>
		public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection GetWorkflowJobGroupToWorkflowJobTypeAssignmentCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.EntityName);

			if (rows == null)
			{
				return null;	
			}

			WorkflowJobGroupToWorkflowJobTypeAssignmentCollection collection = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobGroupToWorkflowJobTypeAssignment(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set WorkflowJobGroupToWorkflowJobTypeAssignment collection.
		/// </summary>
		public WorkflowJobGroupToWorkflowJobTypeAssignmentCollection GetWorkflowJobGroupToWorkflowJobTypeAssignmentCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.WorkflowJobGroupToWorkflowJobTypeAssignment.EntityName);

			WorkflowJobGroupToWorkflowJobTypeAssignmentCollection collection = new WorkflowJobGroupToWorkflowJobTypeAssignmentCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobGroupToWorkflowJobTypeAssignment(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a WorkflowJobType with its name set.
		/// </summary>
		public WorkflowJobType NewWorkflowJobType(string WorkflowJobTypeName)
		{
			DataRow row = this.DataSet.Tables["WorkflowJobType"].NewRow();
			this.DataSet.Tables["WorkflowJobType"].Rows.Add(row);
			WorkflowJobType instance = new WorkflowJobType(this, row);
			
			instance.WorkflowJobTypeName = WorkflowJobTypeName;
		
			return instance;
		}

		/// <summary>
		/// One WorkflowJobType from the database, or null.
		/// </summary>
		public WorkflowJobType GetWorkflowJobType(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobType.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.WorkflowJobType.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobType(this, row);
		}

		/// <summary>
		/// In-memory WorkflowJobType search by WorkflowJobTypeID.
		/// </summary>
		public WorkflowJobType GetWorkflowJobTypeFromDataSet(int WorkflowJobTypeID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["WorkflowJobType"].Rows)
			{
                 if(((int)tmpRow[FetchPath.WorkflowJobType.Properties.WorkflowJobTypeID]).ToString() == WorkflowJobTypeID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new WorkflowJobType(this, row);
		}
		
		public WorkflowJobTypeCollection GetWorkflowJobTypeCollection()
		{
			return GetWorkflowJobTypeCollection(FetchPath.WorkflowJobType);
		}

		/// <summary>
		/// Loads WorkflowJobType rows and wraps them.
		/// </summary>
		public WorkflowJobTypeCollection GetWorkflowJobTypeCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkflowJobType.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.WorkflowJobType.EntityName);

			if (rows == null)
			{
				return null;	
			}

			WorkflowJobTypeCollection collection = new WorkflowJobTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobType(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working WorkflowJobType rows.
		/// </summary>
		public WorkflowJobTypeCollection GetWorkflowJobTypeCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.WorkflowJobType.EntityName);

			WorkflowJobTypeCollection collection = new WorkflowJobTypeCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkflowJobType(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Creates a WorkOrder with a caller-supplied WorkOrderID and its ProductionRun parent, so
		/// the new order can be found by that ID in memory at once.
		/// </summary>
		public WorkOrder NewWorkOrder(int WorkOrderID, ProductionRun parentProductionRun)
		{
			DataRow row = this.DataSet.Tables["WorkOrder"].NewRow();
			this.DataSet.Tables["WorkOrder"].Rows.Add(row);
			WorkOrder instance = new WorkOrder(this, row);
			
			instance.WorkOrderID = WorkOrderID;
			instance.ProductionRun = parentProductionRun;
		
			return instance;
		}

		/// <summary>
		/// One WorkOrder from the database, or null.
		/// </summary>
		public WorkOrder GetWorkOrder(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkOrder.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.WorkOrder.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new WorkOrder(this, row);
		}

		/// <summary>
		/// In-memory WorkOrder search by WorkOrderID; if two rows share the ID, the earlier row
		/// wins.
		/// </summary>
		public WorkOrder GetWorkOrderFromDataSet(int WorkOrderID)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["WorkOrder"].Rows)
			{
                 if(((int)tmpRow[FetchPath.WorkOrder.Properties.WorkOrderID]).ToString() == WorkOrderID.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new WorkOrder(this, row);
		}
		
		public WorkOrderCollection GetWorkOrderCollection()
		{
			return GetWorkOrderCollection(FetchPath.WorkOrder);
		}

		/// <summary>
		/// Query-backed WorkOrder collection.
		/// </summary>
		public WorkOrderCollection GetWorkOrderCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkOrder.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.WorkOrder.EntityName);

			if (rows == null)
			{
				return null;	
			}

			WorkOrderCollection collection = new WorkOrderCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkOrder(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Working-set WorkOrder collection.
		/// </summary>
		public WorkOrderCollection GetWorkOrderCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.WorkOrder.EntityName);

			WorkOrderCollection collection = new WorkOrderCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkOrder(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}



		/// <summary>
		/// Parameterless WorkOrderSeq factory.
		/// </summary>
		public WorkOrderSeq NewWorkOrderSeq()
		{
			DataRow row = this.DataSet.Tables["WorkOrderSeq"].NewRow();
			this.DataSet.Tables["WorkOrderSeq"].Rows.Add(row);
			WorkOrderSeq instance = new WorkOrderSeq(this, row);
			
			return instance;
		}


		/// <summary>
		/// One WorkOrderSeq from the database, or null.
		/// </summary>
		public WorkOrderSeq GetWorkOrderSeq(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkOrderSeq.EntityName, relations), dataSet, false);
			
			DataRow row = this.GetRow(dataSet, FetchPath.WorkOrderSeq.EntityName);

			if (row == null)
			{
				return null;	
			}

			return new WorkOrderSeq(this, row);
		}

		/// <summary>
		/// In-memory WorkOrderSeq search by sequence.
		/// </summary>
		public WorkOrderSeq GetWorkOrderSeqFromDataSet(int sequence)
		{
			DataRow row = null;

			foreach (DataRow tmpRow in this.DataSet.Tables["WorkOrderSeq"].Rows)
			{
                 if(((int)tmpRow[FetchPath.WorkOrderSeq.Properties.sequence]).ToString() == sequence.ToString())
				{
					row = tmpRow;
					break;
				}
			}

			if (row == null)
			{
				return null;	
			}

			return new WorkOrderSeq(this, row);
		}
		
		public WorkOrderSeqCollection GetWorkOrderSeqCollection()
		{
			return GetWorkOrderSeqCollection(FetchPath.WorkOrderSeq);
		}

		/// <summary>
		/// Loads WorkOrderSeq rows and wraps them.
		/// </summary>
		public WorkOrderSeqCollection GetWorkOrderSeqCollection(params DataManagerBase.FetchPathRelation[] relations)
		{
			DataSet dataSet = OrmDataSet.NewDataSet();
			this.FillDataSet(this.CreateSql(FetchPath.WorkOrderSeq.EntityName, relations), dataSet, false);
			
			DataRow[] rows = this.GetRows(dataSet, FetchPath.WorkOrderSeq.EntityName);

			if (rows == null)
			{
				return null;	
			}

			WorkOrderSeqCollection collection = new WorkOrderSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkOrderSeq(this, row));
			}

			collection.DataManager = this;

			return collection;
		}

		/// <summary>
		/// Wraps working WorkOrderSeq rows with new wrappers on each call.
		/// </summary>
		public WorkOrderSeqCollection GetWorkOrderSeqCollectionFromDataSet()
		{
			DataRow[] rows = this.GetRows(this.DataSet, FetchPath.WorkOrderSeq.EntityName);

			WorkOrderSeqCollection collection = new WorkOrderSeqCollection();

			foreach (DataRow row in rows)
			{
				collection.Add(new WorkOrderSeq(this, row));
			}

			collection.DataManager = this;
			
			return collection;
		}


	}
}
