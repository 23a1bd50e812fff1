using System;
using System.Collections;
using System.Reflection;

namespace MimeRia.Infrastructure.bribeLioSharedServices.Helper
{
    /// <summary>Helpers for the program's UI controls, reached by reflection so that this layer needs no UI library.</summary>
    public static partial class bribeLioUIControlHelper
    {
        /// <summary>Makes every cell of the grid's bands editable, or disabled.</summary>
        public static void DisableEnableUltraGridCells(object ultraGrid, bool enable)
        {
            object layout = Get(ultraGrid, "DisplayLayout");
            foreach (object band in (IEnumerable)Get(layout, "Bands"))
                foreach (object column in (IEnumerable)Get(band, "Columns"))
                {
                    PropertyInfo activation = column.GetType().GetProperty("CellActivation");
                    activation.SetValue(column, Enum.Parse(activation.PropertyType, enable ? "AllowEdit" : "Disabled"), null);
                }
        }

        private static object Get(object o, string property)
        {
            return o.GetType().GetProperty(property).GetValue(o, null);
        }
    }
}
