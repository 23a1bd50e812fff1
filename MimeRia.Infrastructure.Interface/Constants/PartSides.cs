namespace MimeRia.Infrastructure.Interface.Constants
{
    /// <summary>
    /// The four long faces of a board, numbered as the saws' reference sides 1 to 4.
    /// </summary>
    public enum PartSides
    {
        Top = 1,
        Bottom,
        Back,
        Front
    }
}
