namespace MimeRia.Modules.Inventory
{
    /// <summary>The views of the inventory module, as their presenters know them.</summary>
    public interface IInventoryNavigationBar { }

    public interface IInventoryspace { }

    public interface IChooseLocations { }

    public interface IAddInventoryLength { }

    public interface IChooseColumns { }
}
