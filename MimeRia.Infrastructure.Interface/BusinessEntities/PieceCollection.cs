/*
 * Typed collection of Piece objects with no added behavior.
 */
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PieceCollection : bribeLioCollectionBase<Piece>
    {
        public PieceCollection() : base() { }
    }
}
