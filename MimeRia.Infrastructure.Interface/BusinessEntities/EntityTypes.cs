using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    /// <summary>
    /// Marks the entities and entity collections of this layer.
    /// </summary>
    public interface IiLevelBusinessEntity
    {
    }

    /// <summary>
    /// What a save must do with an entity; the spellings of one action share its value.
    /// </summary>
    public enum EntityAction
    {
        UnChanged, None = UnChanged, NONE = UnChanged,
        Insert, Add = Insert, New = Insert, NEW = Insert, Create = Insert,
        Update, UPDATE = Update, Modified = Update, Edit = Update,
        Delete, DELETE = Delete
    }

    /// <summary>
    /// The kind of a node in the project tree.
    /// </summary>
    public enum PSJNodeType
    {
        Root, ProjectGrouping, Group, Project, Site, Job, MaterialList, Product, Piece, Operation,
        Stellar, Schedule, MultipleSelection
    }

    public enum FileType
    {
        PMD, MLX
    }

    public delegate void PropertyChanged(object sender, object changedValue);

    public delegate void EntityChangedHandler(EntityChangedEventArgs args);
}
