-- Removes stock location @Location; called by 012 Inventory.RemoveLocation
DELETE FROM [Location] WHERE [Location]=@Location;
