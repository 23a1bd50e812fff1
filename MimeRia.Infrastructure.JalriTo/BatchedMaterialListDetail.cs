using System;
using System.Data;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Object representation of the business rules class BatchedMaterialListDetail. Translates rows stored in a
	/// DataTable to a collection of strong typed BatchedMaterialListDetail objects.
	/// </summary>
	public class BatchedMaterialListDetail : BatchedMaterialListDetailOrmTemplate
	{
		#region Constructors

		internal BatchedMaterialListDetail(DataManager dataContext, DataRow ROW)
			: base(dataContext,ROW)
		{
			// The base constructor has already stored this row, so assigning it again here changes
			// nothing.
			row = ROW;
		}
		#endregion
	}
}
