using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Infrastructure.Library.UI
{
    /// <summary>Base of the program's forms: the root work item service is injected when the form is built into a work item.</summary>
    public partial class bribeLioViewBase : Form
    {
        [ServiceDependency]
        public bribeLioWorkItem bribeLioWorkItem { get; set; }

        /// <summary>
        /// Scales the form's minimum and maximum size with its controls, as .NET's automatic scaling does and Mono's doesn't,
        /// so that a fixed-size dialog holds its controls under a font that measures wider than the designer's.
        /// </summary>
        protected override void ScaleControl(SizeF factor, BoundsSpecified specified)
        {
            Size border = Size - ClientSize, min = MinimumSize, max = MaximumSize;
            MinimumSize = MaximumSize = Size.Empty;
            base.ScaleControl(factor, specified);
            if (!max.IsEmpty) MaximumSize = ScaleLimit(max, border, factor);
            if (!min.IsEmpty) MinimumSize = ScaleLimit(min, border, factor);
        }

        /// <summary>The limit's client part scaled and the border added back; a zero stays unbounded.</summary>
        static Size ScaleLimit(Size limit, Size border, SizeF factor)
        {
            return new Size(limit.Width == 0 ? 0 : (int)Math.Round((limit.Width - border.Width) * factor.Width) + border.Width,
                            limit.Height == 0 ? 0 : (int)Math.Round((limit.Height - border.Height) * factor.Height) + border.Height);
        }
    }
}
