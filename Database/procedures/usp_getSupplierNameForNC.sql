-- Series and supplier of the non-cuttable (non-TJ) product named @NCProduct; called by MimeRia.Infrastructure.Interface EntityHelper.GetProductSeriesForNonCuttable
SELECT [Series],[Supplier] FROM [NonTJProduct] WHERE IFNULL([IsDelete],0)=0 AND ([SupplierSeries]=@NCProduct OR [Model]=@NCProduct OR @NCProduct LIKE [SupplierSeries]||'%') ORDER BY length([SupplierSeries]) DESC;
