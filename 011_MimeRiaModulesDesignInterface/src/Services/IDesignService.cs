using System.Collections;
using System.Data;

namespace MimeRia.Modules.Design.Interface.Services
{
	/// <summary>
	/// Contract for the design module's data access; callers receive products as DataSets and must
	/// map tables themselves.
	/// </summary>
	public interface IDesignService
	{
		DataSet GetAvailableProducts();
		DataSet  GetProducts();
		/// <summary>
		/// ArrayList is untyped, so element type is not checked at compile time.
		/// </summary>
		void SaveConsiderList(ArrayList considerList);
		string GetLock();
		void ReleaseLock();
	}
}
