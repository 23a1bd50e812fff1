// Stand-in for Infragistics.Win.Misc: label, button, group box and drop-down button over the Windows Forms ones.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public enum SplitButtonDisplayStyle { Default, Custom, Alternate, DropDownButtonOnly }

    public class UltraLabel : Label, ISupportInitialize
    {
        Appearance appearance;
        // Designer code sets colours on the label's own appearance, so it exists from the start.
        public Appearance Appearance { get => appearance ?? (Appearance = new Appearance()); set { appearance = value; if (value != null) { value.Changed = a => a.ApplyTo(this); value.ApplyTo(this); } } }
        public UIElementBorderStyle BorderStyleInner { get; set; }
        public UIElementBorderStyle BorderStyleOuter { get => outer; set { outer = value; BorderStyle = value == UIElementBorderStyle.None || value == UIElementBorderStyle.Default ? BorderStyle.None : value == UIElementBorderStyle.Solid ? BorderStyle.FixedSingle : BorderStyle.Fixed3D; } }
        UIElementBorderStyle outer;
        public bool UseAppStyling { get; set; }
        public new Size Padding { get => new Size(base.Padding.Left, base.Padding.Top); set => base.Padding = new Padding(value.Width, value.Height, value.Width, value.Height); }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraButton : Button, ISupportInitialize
    {
        Appearance appearance;
        /// <summary>
        /// Returns null until an appearance is set, unlike Infragistics, which creates one on first
        /// access; later changes to the appearance are not applied either, since no Changed handler
        /// is attached as in UltraLabel above.
        /// </summary>
        public Appearance Appearance { get => appearance; set { appearance = value; value?.ApplyTo(this); } }
        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool UseAppStyling { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        Appearance appearance;
        public Appearance Appearance { get => appearance; set { appearance = value; value?.ApplyTo(this); } }
        public Appearance HeaderAppearance { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraDropDownButton : Button, ISupportInitialize
    {
        Appearance appearance;
        public Appearance Appearance { get => appearance; set { appearance = value; value?.ApplyTo(this); } }
        public Appearance PressedAppearance { get; set; }
        public UIElementButtonStyle ButtonStyle { get; set; }
        public SplitButtonDisplayStyle Style { get; set; }
        public TextRenderingMode TextRenderingMode { get; set; }
        public DefaultableBoolean UseFlatMode { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool ShowOutline { get; set; }
        public string PopupItemKey { get; set; }
        public object PopupItemProvider { get; set; }
        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            (PopupItemProvider as IPopupItemProvider)?.ShowPopup(PopupItemKey, this);
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
