// Stand-in for the CrystalDecisions.Shared print enums.
namespace CrystalDecisions.Shared
{
    public enum PaperOrientation { Portrait, Landscape }

    /// <summary>Values match System.Drawing.Printing.Duplex, which callers cast to this type.</summary>
    public enum PrinterDuplex { Default = -1, Simplex = 1, Vertical = 2, Horizontal = 3 }

    /// <summary>"Paper" + a printer's paper name; the default keeps the printer's own size.</summary>
    public enum PaperSize { DefaultPaperSize, PaperLetter, PaperLegal, PaperExecutive, PaperTabloid, PaperA3, PaperA4, PaperA5 }
}
