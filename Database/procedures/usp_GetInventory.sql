-- Inventory reference tables: groupings, TJ products, non-TJ products, product series, locations (in that order); called by MimeRia.Infrastructure.CutServices Inventory
SELECT * FROM [ProductGrouping];
SELECT * FROM [TJProduct];
SELECT * FROM [NonTJProduct] WHERE IFNULL([IsDelete],0)=0;
SELECT * FROM [ProductSeries];
SELECT * FROM [Location];
