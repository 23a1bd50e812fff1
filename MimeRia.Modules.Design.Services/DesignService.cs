/*
 * Serves product data for design screens by combining a job data service, supplied through
 * CompositeUI dependency injection, with a design persistence manager that the service creates
 * itself. Display requests go through the job service, and the result is then filtered to cuttable
 * products. Locking, product lookups, PMD retrieval, consider lists and saves are passed straight
 * to the persistence manager. The service holds no state beyond these two collaborators, and
 * GetLock and ReleaseLock are separate calls that callers must pair themselves.
 */
using System.Collections;
using System.Data;
using Microsoft.Practices.CompositeUI;
using MimeRia.Modules.Design.Interface.Services;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.PersistenceManager.OF4Design;

namespace MimeRia.Modules.Design.Services
{
    public class DesignService : IDesignService
    {
        IJobDataService jobService;
        /// <summary>
        /// Each DesignService constructs its own manager here, so instances never share one manager
        /// object.
        /// </summary>
        OF4DesignPersistenceManager designPeristanceManager = new OF4DesignPersistenceManager();

        public DesignService([ServiceDependency]IJobDataService jobService)
        {
            this.jobService = jobService;
        }
        #region IDesignService Members

        /// <summary>
        /// The setter lets the injected job service be replaced after construction, and
        /// GetProductForDisplay uses whichever service is current.
        /// </summary>
        public IJobDataService JobService
        {
            get { return jobService; }
            set { jobService = value; }
        }

        public Product GetProductForDisplay(PSJData data)
        {
            // The product comes from the job service. Its child collection is then narrowed to
            // items whose IsCuttable value matches the string "True", and the collection becomes
            // null if FindBy's result is not a ProductCollection.
            Product prd = jobService.GetProduct(data);
            
            //Filter the product collection so that only cuttable products are processed
            prd.ProductCollection = prd.ProductCollection.FindBy("IsCuttable", "True") as
                ProductCollection;          
            
            return prd;
        }

        #region IDesignService Members


        public string GetLock()
        {
            return designPeristanceManager.GetLock() ;
        }

        #endregion

        #region IDesignService Members
        public void ReleaseLock()
        {
            designPeristanceManager.ReleaseLock();
        }

        public Product GetProductWithOperations(int jobId, int productId)
        {
            // The manager takes the product key as a string, so the integer id is converted here.
            return designPeristanceManager.GetProductForDesign(jobId, productId.ToString());
        }

        public DataSet GetProducts()
        {
            return designPeristanceManager.GetProducts();
        }


        #endregion

        #region IDesignService Members


        public DataTable GetProducts(PSJData data)
        {
            return null;
        }

        public PMD GetPMD(int jobId)
        {
            return designPeristanceManager.GetPMD(jobId);
        }

        public void SaveConsiderList(ArrayList considerList)
        {
            designPeristanceManager.SaveProductConsiderList(considerList);
        }

        #endregion

        #region IDesignService Members


        public DataSet GetAvailableProducts()
        {
            return designPeristanceManager.GetAvailableProducts();
        }

        #endregion

        #region IDesignService Members


        public Product GetProductsForDesign(PSJData data)
        {
            // The parent's primary key fills the job id position, which matches the argument order
            // that GetProductWithOperations uses.
            return designPeristanceManager.GetProductForDesign(data.Parent.PrimaryKey, data.PrimaryKey.ToString());
        }

        #endregion

        #region IDesignService Members


        public ProductProperties GetProductProperties(string productID)
        {
            return designPeristanceManager.GetProductPropertiesForDesign(productID);
        }

        #endregion

        public bool SaveProduct(Product product)
        {
            designPeristanceManager.SaveProductForDesign(product);
            // The method reports true whenever the save call returns, so callers see a failure
            // only as an exception.
            return true;
        }
    }
    #endregion
}
