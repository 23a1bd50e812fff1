/*
 * Declares the design data operations. GetPMD reads by job id, and a product for design is loaded
 * by material list id and product id. The lock is a plain string, and ReleaseLock takes no
 * argument.
 */
using MimeRia.Infrastructure.Interface.BusinessEntities;
using System.Data;
using System.Collections;

namespace MimeRia.Infrastructure.PersistenceManager.OF4Design
{
    public interface IOF4DesignPersistenceManager
    {
        PMD GetPMD(int jobId);

        Product GetProductForDesign(int materialListId, string productId);

        UpdateResult SaveProductForDesign(Product product);

        DataSet GetAvailableProducts();

        DataSet GetProducts();

        /// <summary>
        /// Takes new product identifiers as an untyped ArrayList.
        /// </summary>
        UpdateResult SaveProductConsiderList(ArrayList newProductIds);

        string GetLock();

        void ReleaseLock();
    }
}
