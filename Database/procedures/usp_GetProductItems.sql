-- Stock items of the non-TJ products of grouping @ProductGroupingID and model @Model; called by MimeRia.Infrastructure.PersistenceManager and MimeRia.Infrastructure.JalriTo inventory persistence managers
SELECT i.[ProductItemID],i.[SupplierSeries],i.[Series],i.[IsSelected],i.[InStock],i.[Allocated],i.[TargetLevel],i.[OrderTo],i.[Location],i.[Version]
FROM [NonTJProductItem] i JOIN [NonTJProduct] n ON n.[SupplierSeries]=i.[SupplierSeries] WHERE n.[ProductGroupingID]=@ProductGroupingID AND n.[Model]=@Model AND IFNULL(n.[IsDelete],0)=0 ORDER BY i.[SupplierSeries],i.[Location];
