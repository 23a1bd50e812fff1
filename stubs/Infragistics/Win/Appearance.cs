// Stand-in for Infragistics.Win appearance objects and the shared enums; colours and fonts are applied to the Windows Forms controls.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }
    public enum TextTrimming { Default, None, Character, EllipsisCharacter, EllipsisPath, EllipsisWord, Word }
    public enum UIElementBorderStyle { Default, None, Solid, Dashed, Dotted, Etched, Inset, Raised, Rounded1, Rounded4, Dashed1 }
    public enum GradientStyle { Default, None, Horizontal, Vertical, ForwardDiagonal, BackwardDiagonal, DiagonalForward }
    public enum GradientAlignment { Default, Element, Client, Form, Container }
    public enum DropDownStyle { Default, DropDown, DropDownList }
    public enum ButtonDisplayStyle { Always, Never, OnMouseEnter, OnMouseEnterOrFocus }
    public enum HeaderStyle { Default, Standard, XPThemed, WindowsXPCommand }
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Top, Middle, Bottom }
    public enum Alpha { Default, Opaque, Transparent, UseAlphaLevel }
    public enum BackHatchStyle { Default, None }
    public enum ImageBackgroundStyle { Default, Centered, Stretched, Tiled }
    public enum TextRenderingMode { Default, GDI, GDIPlus, Standard, ClearTypeGridFit }
    public enum UIElementButtonStyle { Default, Flat, Button, WindowsVista }

    public class FontData
    {
        public float SizeInPoints { get; set; }
        public string BoldAsString { get; set; }
        public string Name { get; set; }

        internal Font Make(Font f)
        {
            if (SizeInPoints <= 0 && BoldAsString == null && Name == null) return f;
            var style = BoldAsString == "True" ? f.Style | FontStyle.Bold : BoldAsString == "False" ? f.Style & ~FontStyle.Bold : f.Style;
            return new Font(Name ?? f.FontFamily.Name, SizeInPoints > 0 ? SizeInPoints : f.SizeInPoints, style);
        }
    }

    public class Appearance
    {
        Color back, fore;
        internal System.Action<Appearance> Changed;
        public Color BackColor { get => back; set { back = value; Changed?.Invoke(this); } }
        public Color ForeColor { get => fore; set { fore = value; Changed?.Invoke(this); } }
        /// <summary>
        /// BackColor2, the border colours, the alphas other than BackColorAlpha, gradient and hatch
        /// settings, image alignment, TextTrimming and ImageBackground are stored but never drawn
        /// in this stub, unlike Infragistics, which paints them.
        /// </summary>
        public Color BackColor2 { get; set; }
        public Color BorderColor { get; set; }
        public Color BorderColor2 { get; set; }
        public Color BorderColor3DBase { get; set; }
        public Alpha BackColorAlpha { get; set; }
        public Alpha BorderAlpha { get; set; }
        public Alpha ImageAlpha { get; set; }
        public Alpha ImageBackgroundAlpha { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public BackHatchStyle BackHatchStyle { get; set; }
        public string TextHAlignAsString { get => TextHAlign.ToString(); set => TextHAlign = (HAlign)System.Enum.Parse(typeof(HAlign), value); }
        public string TextVAlignAsString { get => TextVAlign.ToString(); set => TextVAlign = (VAlign)System.Enum.Parse(typeof(VAlign), value); }
        public HAlign TextHAlign { get; set; }
        public VAlign TextVAlign { get; set; }
        public TextTrimming TextTrimming { get; set; }
        public HAlign ImageHAlign { get; set; }
        public VAlign ImageVAlign { get; set; }
        public object Image { get; set; }
        public Image ImageBackground { get; set; }
        public ImageBackgroundStyle ImageBackgroundStyle { get; set; }
        public FontData FontData { get; } = new FontData();

        internal ContentAlignment Align => AlignOr(0);
        ContentAlignment AlignOr(int vDefault)
        {
            int h = TextHAlign == HAlign.Center ? 1 : TextHAlign == HAlign.Right ? 2 : 0;
            int v = TextVAlign == VAlign.Middle ? 1 : TextVAlign == VAlign.Bottom ? 2 : TextVAlign == VAlign.Top ? 0 : vDefault;
            return (ContentAlignment)(1 << (v * 4 + h));
        }

        // Puts the colours, font and image on a control.
        internal void ApplyTo(Control c)
        {
            if (!BackColor.IsEmpty && BackColorAlpha != Alpha.Transparent) c.BackColor = BackColor;
            if (!ForeColor.IsEmpty) c.ForeColor = ForeColor;
            c.Font = FontData.Make(c.Font);
            if (c is Label l) { l.TextAlign = Align; if (Image is Image i) l.Image = i; }
            if (c is ButtonBase b) { if (TextHAlign != HAlign.Default) b.TextAlign = Align; if (Image is Image i) b.Image = i; }
        }

        internal void ApplyTo(DataGridViewCellStyle s)
        {
            if (!BackColor.IsEmpty) s.BackColor = BackColor;
            if (!ForeColor.IsEmpty) s.ForeColor = ForeColor;
            if (TextHAlign != HAlign.Default || TextVAlign != VAlign.Default)
                s.Alignment = (DataGridViewContentAlignment)(int)AlignOr(1);
        }
    }
}
