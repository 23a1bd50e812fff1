/*
 * Builds a MaterialListProductSummary dataset for one job. It holds a single parent summary row
 * plus one productSummary row, linked to that parent, per merged product from
 * ProductEntityCollection.PopulateSelectedData.
 */
using MimeRia;

namespace MimeRia.Infrastructure.JalriTo
{
	public class ProductSummaryConvertor
    {
        private string connStr;

        public ProductSummaryConvertor(string connStr)
        {
            this.connStr = connStr;
        }

		
		/// <summary>
		/// This method returns dataset with the required data
		/// </summary>
		/// <param name="jobId"></param>
		/// <returns></returns>
		public MaterialListProductSummary GetDataset(int jobId)
		{
			MaterialListProductSummary ds = new MaterialListProductSummary();

            // The parent row is added first so each child row can point to it; none of its own
            // columns are set here.
            MaterialListProductSummary.materialListProductSummaryRow materialRow = ds.materialListProductSummary.NewmaterialListProductSummaryRow();
			ds.materialListProductSummary.AddmaterialListProductSummaryRow(materialRow);
			// Uses this converter's connection string, not the default DSN.
			ProductEntityCollection pec = new ProductEntityCollection(jobId.ToString(),connStr);
			pec.PopulateSelectedData();

            MaterialListProductSummary.productSummaryRow newRow;
            
            foreach (ProductEntity pe in pec.Entities)
			{
                newRow = ds.productSummary.NewproductSummaryRow();

                newRow.materialListProductSummaryRow = materialRow;

                newRow.decimalLength = pe.TotLinFtg;
                newRow.isCuttable = pe.IsCuttable;
                newRow.jobID = jobId.ToString();
                newRow.planLevel = pe.Level;
                newRow.productID = pe.ProductId;
                // Quantity and decimalLength are the per-product sums from PopulateSelectedData.
                newRow.productQuantity = (ulong)pe.Quantity;
                
                newRow.productDescription = pe.Product;
                newRow.unitOfMeasurement = pe.Uom;
                newRow.projectGroup = pe.ProjectGroup;
                newRow.projectName = pe.ProjectName;

                newRow.siteName = pe.SiteName;
                // jobName and materialList both take the material list name.
                newRow.jobName = pe.MaterialListName;
                newRow.materialList = pe.MaterialListName;

				ds.productSummary.AddproductSummaryRow(newRow);
			}
			return ds;
		}

	}
}
