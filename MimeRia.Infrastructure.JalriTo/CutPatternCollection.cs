using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// CutPatternCollection contains a collection of CutPattern objects.
	/// To retrieve specific objects, use the FindBy and FilterBy methods.
	/// To sort use the SortBy method. For most purposes use the strongly typed methods.
	/// e.g. FindByID, FilterByID, SortByID
	/// </summary>
	public class CutPatternCollection : CutPatternCollectionOrmTemplate
	{
		/// <summary>
		/// Adds nothing to the template base, so lookups, filters and sorts come from
		/// CutPatternCollectionOrmTemplate.
		/// </summary>
		public CutPatternCollection() : base()
		{
		}

	}
}
