namespace MimeRia.Modules.Design.Constants
{
    /// <summary>
    /// How a length or quantity edit applies to the selected items; EvenFoot and WholeFoot are the
    /// rounding combo's names for the two rounding kinds.
    /// </summary>
    public enum EditTypes { New, PlusOrMinus, Manipulate, Roundup, RoundToEvenFoot, RoundUpToWholeFootAndMark, EvenFoot = RoundToEvenFoot, WholeFoot = RoundUpToWholeFootAndMark }

    /// <summary>
    /// Exposes the shared settings under the module namespace.
    /// </summary>
    public class Configs : MimeRia.Infrastructure.Interface.Constants.Configs { }
}
