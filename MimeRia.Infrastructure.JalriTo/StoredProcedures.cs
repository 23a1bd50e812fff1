/*
 * Runs SQL Server stored procedures by name and returns each one's result sets as a DataSet, with
 * one public static method per procedure. Each method builds SqlParameter objects with a fixed SQL
 * type, direction and size, gathers them in order in an ArrayList, and passes the procedure name
 * and the resulting array to one shared DataManager. That DataManager is created once by the
 * static constructor from Config.Dsn, so every call in the process goes through the same instance.
 * Methods with ref arguments declare those parameters as Output and copy the procedure's value
 * back into the caller's variable after the call. Nothing here validates, catches or retries, so
 * any exception from ExecuteProcedure or from a cast reaches the caller.
 */
using System;
using System.Collections;
using System.Data.SqlClient;
using System.Data;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.JalriTo

{
	/// <summary>
	/// Every member is static, so callers use calls such as StoredProcedures.rpt_BatchSummary(id)
	/// and never need an instance. The compiler still supplies a public default constructor, but an
	/// instance exposes nothing beyond what the static calls already give.
	/// </summary>
	public class StoredProcedures
	{
		/// <summary>
		/// The one DataManager that every method in this class uses. Only the static constructor
		/// assigns it, so all calls from every caller share this instance and whatever state it
		/// keeps between calls.
		/// </summary>
		private static DataManager dm;
		/// <summary>
		/// The runtime runs this once, before the first access to any static member, so Config.Dsn
		/// is read only at that moment and later changes to it are never picked up. If the
		/// DataManager constructor throws, the runtime wraps the error in
		/// TypeInitializationException, and every later use of this class in the same app domain
		/// throws again.
		/// </summary>
		static StoredProcedures()
		{
			dm = new DataManager(Config.Dsn);
		}

		/// <summary>
		/// Runs rpt_BatchSummary with one int input. Every single-int method below uses the same
		/// five steps: create the list, create the parameter, set its type, set direction and size,
		/// then execute.
		/// </summary>
		public static System.Data.DataSet rpt_BatchSummary(int ProductionRunID)
		{
			// The list holds the parameters in the order they are added, and the array passed on
			// keeps that order. Parameters are bound by name, so the name strings must match the
			// procedure's declared parameters exactly.
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			// With ignoreCase true, Enum.Parse maps the lowercase text "int" to SqlDbType.Int.
			// Without the flag, the lowercase name would not match the enum member, and Parse
			// would throw ArgumentException. The same lookup turns "varchar", "datetime" and
			// "float" into their SqlDbType members in later methods.
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			// Int is a fixed four-byte type, so Size does not change what is sent. Size only
			// limits length for the varchar parameters further down.
			sparam.Size = 4;
			al.Add(sparam);
			// ToArray(typeof(SqlParameter)) builds an array whose element type is SqlParameter,
			// which is what makes the explicit cast to SqlParameter[] succeed. The array holds the
			// same parameter objects that were added to the list. Plain ToArray() would return
			// object[], and this cast would throw InvalidCastException at run time.
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_BatchSummary", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern as rpt_BatchSummary. Only the procedure name differs.
		/// </summary>
		public static System.Data.DataSet rpt_BatchSummaryNonCuttables(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_BatchSummaryNonCuttables", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet rpt_ExternalSortByBundle(int ProductionRunId, int Debug)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunId", ProductionRunId);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			// A second variable keeps the first parameter object untouched. Both objects stay in
			// the list, and the procedure receives two parameters.
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@Debug", Debug);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 4;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_ExternalSortByBundle", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet rpt_ExternalSortByUnitsize(int ProductionRunID, int Debug)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@Debug", Debug);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 4;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_ExternalSortByUnitsize", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Single int input. The returned DataSet is whatever ExecuteProcedure produced, passed
		/// back without inspection.
		/// </summary>
		public static System.Data.DataSet rpt_InFeedDetail(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_InFeedDetail", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_InFeedSummary.
		/// </summary>
		public static System.Data.DataSet rpt_InFeedSummary(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_InFeedSummary", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_Inventory.
		/// </summary>
		public static System.Data.DataSet rpt_Inventory(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_Inventory", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Sends Locations as one varchar value with Size 500, not as several parameters. An input
		/// string longer than Size is cut to Size characters when sent: a 600-character string
		/// reaches the procedure as its first 500. A null Locations leaves Value as null rather
		/// than DBNull.Value, and SqlClient treats that as a parameter that was not supplied.
		/// </summary>
		public static System.Data.DataSet rpt_InventorySummaryByLocation(string Locations)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@Locations", Locations);
			// The case-insensitive lookup gives SqlDbType.VarChar, a non-Unicode string type, so
			// characters outside the column's code page may not survive the round trip.
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 500;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_InventorySummaryByLocation", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same varchar(500) Locations input as rpt_InventorySummaryByLocation. Only the procedure
		/// name differs, so the two calls accept the same input.
		/// </summary>
		public static System.Data.DataSet rpt_InventorySummary(string Locations)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@Locations", Locations);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 500;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_InventorySummary", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet rpt_JobDetail(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_JobDetail", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_JobInSchedule.
		/// </summary>
		public static System.Data.DataSet rpt_JobInSchedule(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_JobInSchedule", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Takes ID by ref only to return a value: the parameter is marked Output, so the incoming
		/// value is placed in it but is not an input to the procedure. After the call the caller's
		/// variable is overwritten with the value the procedure set.
		/// </summary>
		public static System.Data.DataSet usp_GetArchiCADSequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			// Output is required to receive a value. With Input, the value read after the call
			// would be the caller's own value, unchanged.
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetArchiCADSequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			// This works because the array passed to ExecuteProcedure holds this same object, so a
			// value written back onto it during execution is visible here. The unboxing cast needs
			// Value to be a boxed int; anything else, DBNull included, throws InvalidCastException
			// before ID is assigned, and the caller's variable keeps its old value.
			ID = (int)sparam.Value;
			return ds;
		}

		public static System.Data.DataSet rpt_JobInScheduleforShipping(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_JobInScheduleforShipping", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// ProductID goes as an int here. usp_IsValidProduct and usp_GetProductionRunsByProduct
		/// send a parameter of the same name as varchar, so callers need the right form for each
		/// method.
		/// </summary>
		public static System.Data.DataSet usp_GetProductDepthWidth(int ProductID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductID", ProductID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProductDepthWidth", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int MaterialListID pattern, calling rpt_LinearFootage.
		/// </summary>
		public static System.Data.DataSet rpt_LinearFootage(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_LinearFootage", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int MaterialListID pattern, calling rpt_JobShipping.
		/// </summary>
		public static System.Data.DataSet rpt_JobShipping(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_JobShipping", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int MaterialListID pattern, calling rpt_DetailMaterialList.
		/// </summary>
		public static System.Data.DataSet rpt_DetailMaterialList(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_DetailMaterialList", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int ProductionRunID pattern, calling rpt_JobsInWorkOrder.
		/// </summary>
		public static System.Data.DataSet rpt_JobsInWorkOrder(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_JobsInWorkOrder", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// ProductID travels as varchar with Size 100, so a product identifier of up to 100
		/// characters is sent whole and a longer one is cut to 100.
		/// </summary>
		public static System.Data.DataSet usp_IsValidProduct(string ProductID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductID", ProductID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 100;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_IsValidProduct", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_projectgroupingsequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_projectgroupingsequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// Same single-int MaterialListID pattern, calling rpt_OperationSummary.
		/// </summary>
		public static System.Data.DataSet rpt_OperationSummary(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_OperationSummary", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet rpt_OutFeedBlockingPanelAndDrop(int ProductionrunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionrunID", ProductionrunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_OutFeedBlockingPanelAndDrop", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Takes no parameters. The empty list still yields a zero-length SqlParameter[], not null,
		/// so ExecuteProcedure always receives an array.
		/// </summary>
		public static System.Data.DataSet usp_SelectConsiderList()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_SelectConsiderList", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_OutfeedByPyramid.
		/// </summary>
		public static System.Data.DataSet rpt_OutfeedByPyramid(int ProductionRunId)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunId", ProductionRunId);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_OutfeedByPyramid", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Parameterless like usp_SelectConsiderList. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_ConsiderList()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_ConsiderList", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_OutfeedUnsortedFloor.
		/// </summary>
		public static System.Data.DataSet rpt_OutfeedUnsortedFloor(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_OutfeedUnsortedFloor", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_projectsequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_projectsequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// Sends one datetime input. SqlDbType.DateTime covers a narrower range than .NET DateTime,
		/// so a value such as DateTime.MinValue is rejected with an overflow error when the command
		/// runs. Values within range are rounded to the type's precision of about three
		/// milliseconds.
		/// </summary>
		public static System.Data.DataSet usp_GetJobState(DateTime CutOffDate)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@CutOffDate", CutOffDate);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "datetime", true);
			sparam.Direction = ParameterDirection.Input;
			// DateTime is fixed-length, so Size 8 does not affect what is sent.
			sparam.Size = 8;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetJobState", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_PanelsByBundle.
		/// </summary>
		public static System.Data.DataSet rpt_PanelsByBundle(int ProductionRunId)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunId", ProductionRunId);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_PanelsByBundle", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// NCProduct is varchar with Size 1000, the largest single string limit in this class apart
		/// from the 5000 used by rpt_ProductionStatitics.
		/// </summary>
		public static System.Data.DataSet usp_getSupplierNameForNC(string NCProduct)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@NCProduct", NCProduct);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 1000;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_getSupplierNameForNC", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_PickList.
		/// </summary>
		public static System.Data.DataSet rpt_PickList(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_PickList", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet rpt_Optimizer(int ProductionRunID, int debug)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@debug", debug);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 4;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_Optimizer", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_sitesequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_sitesequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_PrepullDetail.
		/// </summary>
		public static System.Data.DataSet rpt_PrepullDetail(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_PrepullDetail", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_PrepullList.
		/// </summary>
		public static System.Data.DataSet rpt_PrepullList(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_PrepullList", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetTrackingJobs()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetTrackingJobs", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet rpt_Waste(int ProductionrunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionrunID", ProductionrunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_Waste", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetTrackingNodes()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetTrackingNodes", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_WorkOrderSummaryByJobReport.
		/// </summary>
		public static System.Data.DataSet rpt_WorkOrderSummaryByJobReport(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_WorkOrderSummaryByJobReport", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_materiallistsequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_materiallistsequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// Same datetime input handling as usp_GetJobState, with the same range limit and precision
		/// rounding.
		/// </summary>
		public static System.Data.DataSet usp_GetJobStateForReport(DateTime CutOffDate)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@CutOffDate", CutOffDate);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "datetime", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 8;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetJobStateForReport", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern, calling rpt_WorkOrderwithjobdetail.
		/// </summary>
		public static System.Data.DataSet rpt_WorkOrderwithjobdetail(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_WorkOrderwithjobdetail", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int pattern as rpt_OutfeedByPyramid, calling rpt_OutfeedByDeferredPyramid.
		/// </summary>
		public static System.Data.DataSet rpt_OutfeedByDeferredPyramid(int ProductionRunId)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunId", ProductionRunId);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_OutfeedByDeferredPyramid", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_materiallistdetailsequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_materiallistdetailsequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// ProductID is varchar with Size 50 here. For example, a 60-character value arrives as its
		/// first 50 characters in this call but is sent whole by usp_IsValidProduct, which allows
		/// 100.
		/// </summary>
		public static System.Data.DataSet usp_GetProductionRunsByProduct(string ProductID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductID", ProductID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 50;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProductionRunsByProduct", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_GetJobsByProductionRun(int ProductionRun)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRun", ProductionRun);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetJobsByProductionRun", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_cutoperationsequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_cutoperationsequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		public static System.Data.DataSet usp_markoperationsequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_markoperationsequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		public static System.Data.DataSet usp_GetJobStateByID(int jobID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@jobID", jobID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetJobStateByID", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Three inputs, sent in order: a varchar list of run IDs (Size 5000), a varchar ProductID
		/// (Size 25) and a float threshold. All run IDs go as one string value, so their count is
		/// limited only by the 5000-character cut, not by the number of parameters.
		/// </summary>
		public static System.Data.DataSet rpt_ProductionStatitics(string ProductionRunIDs, string ProductID, double CutoffThreshold)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunIDs", ProductionRunIDs);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 5000;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@ProductID", ProductID);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam2.Direction = ParameterDirection.Input;
			// ProductID is cut to 25 characters here, shorter than the 50 or 100 allowed by other
			// methods. A 30-character ID sent through this method arrives as its first 25
			// characters.
			sparam2.Size = 25;
			al.Add(sparam2);
			SqlParameter sparam3;
			sparam3 = new SqlParameter("@CutoffThreshold", CutoffThreshold);
			// "float" parses to SqlDbType.Float, an eight-byte value that holds a .NET double as
			// is, so CutoffThreshold is sent without conversion. Size 8 has no effect on this
			// fixed-length type.
			sparam3.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "float", true);
			sparam3.Direction = ParameterDirection.Input;
			sparam3.Size = 8;
			al.Add(sparam3);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_ProductionStatitics", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_productionrunsequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_productionrunsequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetNoChildrenNodes()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetNoChildrenNodes", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// An int ParentId followed by a datetime cutoff. The datetime is subject to SQL datetime's
		/// range and rounding, as in usp_GetJobState.
		/// </summary>
		public static System.Data.DataSet usp_GetJobs(int ParentId, DateTime JobCutOffDate)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ParentId", ParentId);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@JobCutOffDate", JobCutOffDate);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "datetime", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 8;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetJobs", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Model is varchar with Size 40, sent after the int ProductGroupingID.
		/// </summary>
		public static System.Data.DataSet usp_GetProductItems(int ProductGroupingID, string Model)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductGroupingID", ProductGroupingID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@Model", Model);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 40;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProductItems", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_workordersequence(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_workordersequence", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetProductsWithItems()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProductsWithItems", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetAllProducts()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetAllProducts", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int MaterialListID pattern, calling rpt_POSGainXRef.
		/// </summary>
		public static System.Data.DataSet rpt_POSGainXRef(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_POSGainXRef", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int MaterialListID pattern, calling rpt_POSGainXRefSummary.
		/// </summary>
		public static System.Data.DataSet rpt_POSGainXRefSummary(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_POSGainXRefSummary", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Same single-int MaterialListID pattern, calling rpt_POSGainXrefNotIncluded.
		/// </summary>
		public static System.Data.DataSet rpt_POSGainXrefNotIncluded(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_POSGainXrefNotIncluded", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// A datetime cutoff followed by a varchar(100) Status. A null Status leaves Value null,
		/// which SqlClient treats as a parameter that was not supplied.
		/// </summary>
		public static System.Data.DataSet usp_psj(DateTime CutOffDate, string Status)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@CutOffDate", CutOffDate);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "datetime", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 8;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@Status", Status);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 100;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_psj", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetAllProductIDAndProductDescription()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetAllProductIDAndProductDescription", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetProductUnitSizeANDBlockingPanels()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProductUnitSizeANDBlockingPanels", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// UserID is varchar with Size 100 and Debug is an int. Both are sent as given, with no
		/// check here.
		/// </summary>
		public static System.Data.DataSet usp_GetUserAuthorizationPermissions(string UserID, int Debug)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@UserID", UserID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 100;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@Debug", Debug);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 4;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetUserAuthorizationPermissions", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Single int SiteID input.
		/// </summary>
		public static System.Data.DataSet usp_GetSizeForSite(int SiteID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@SiteID", SiteID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetSizeForSite", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Single int MaterialListID input, the same shape as usp_GetSizeForSite but calling a
		/// different procedure.
		/// </summary>
		public static System.Data.DataSet usp_GetSizeForJob(int MaterialListID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@MaterialListID", MaterialListID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetSizeForJob", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_GetSizeForJobOrSite(string JobOrSite, int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@JobOrSite", JobOrSite);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 20;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@ID", ID);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam2.Direction = ParameterDirection.Input;
			sparam2.Size = 4;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetSizeForJobOrSite", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// ProductID goes as an int, as in usp_GetProductDepthWidth.
		/// </summary>
		public static System.Data.DataSet usp_GetProductUnitSize(int ProductID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductID", ProductID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProductUnitSize", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_GetProductInfor(int productID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@productID", productID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProductInfor", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		public static System.Data.DataSet usp_sessionid(ref int ID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ID", ID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Output;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_sessionid", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			ID = (int)sparam.Value;
			return ds;
		}

		/// <summary>
		/// Location is varchar with Size 40. The DataSet from ExecuteProcedure is returned as is,
		/// and any effect of the call happens in this single execution.
		/// </summary>
		public static System.Data.DataSet usp_DeleteLocation(string Location)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@Location", Location);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 40;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_DeleteLocation", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// No parameters. A zero-length array is passed.
		/// </summary>
		public static System.Data.DataSet usp_GetInventory()
		{
			ArrayList al = new ArrayList();
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetInventory", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Mixes one int input with one varchar output. The incoming path is placed in the
		/// parameter, but with Output direction it is not an input, and path is overwritten after
		/// the call.
		/// </summary>
		public static System.Data.DataSet usp_GetProjectPath(int UID, ref string path)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@UID", UID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			SqlParameter sparam2;
			sparam2 = new SqlParameter("@path", path);
			sparam2.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "varchar", true);
			sparam2.Direction = ParameterDirection.Output;
			// For a variable-length output, Size sets how many characters can come back. A path
			// longer than 256 characters is returned cut to 256.
			sparam2.Size = 256;
			al.Add(sparam2);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetProjectPath", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			// Reads back through the same object passed in the array. The cast gives null if Value
			// is null and throws InvalidCastException if Value is DBNull or any non-string.
			path = (string)sparam2.Value;
			return ds;
		}

		/// <summary>
		/// Single int UID input. Unlike usp_GetProjectPath, nothing is returned except the DataSet.
		/// </summary>
		public static System.Data.DataSet usp_GetFullpath(int UID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@UID", UID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("usp_GetFullpath", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Single int input, calling rpt_OptimizerMod. No Debug argument is sent, unlike
		/// rpt_Optimizer.
		/// </summary>
		public static System.Data.DataSet rpt_OptimizerMod(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_OptimizerMod", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Single int input, calling rpt_optimizernew. The name string is spelled in lowercase, as
		/// the procedure is called.
		/// </summary>
		public static System.Data.DataSet rpt_optimizernew(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_optimizernew", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}

		/// <summary>
		/// Single int input, calling rpt_OptimizerOld. Nothing in this class chooses among the
		/// optimizer methods; the caller picks one by name.
		/// </summary>
		public static System.Data.DataSet rpt_OptimizerOld(int ProductionRunID)
		{
			ArrayList al = new ArrayList();
			SqlParameter sparam;
			sparam = new SqlParameter("@ProductionRunID", ProductionRunID);
			sparam.SqlDbType = (System.Data.SqlDbType)Enum.Parse(typeof(System.Data.SqlDbType), "int", true);
			sparam.Direction = ParameterDirection.Input;
			sparam.Size = 4;
			al.Add(sparam);
			System.Data.DataSet ds = dm.ExecuteProcedure("rpt_OptimizerOld", (SqlParameter[])al.ToArray(typeof(SqlParameter)));
			return ds;
		}
		 
	}
}
