namespace MimeRia.Modules.Design
{
    // The views of the Design module, as their presenters see them.
    public interface IAddPiecesView { }
    public interface IEditMaterialListView { }
    public interface ISplitItemView { }
}
