-- Removes stock location @Location; called by MimeRia.Infrastructure.CutServices Inventory.RemoveLocation
DELETE FROM [Location] WHERE [Location]=@Location;
