/*
 * Declares the design module's service contract for product data sets, consider-list saving,
 * separate lock and release calls, PMD lookup by job, and product saving.
 */
using System.Collections;
using System.Data;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Modules.Design.Interface.Services
{
	public interface IDesignService
	{
		DataSet GetAvailableProducts();
		DataSet  GetProducts();
		void SaveConsiderList(ArrayList considerList);
		string GetLock();
		void ReleaseLock();
		PMD GetPMD(int jobId);
		bool SaveProduct(Product product);
		ProductProperties GetProductProperties(string productID);
	}
}
