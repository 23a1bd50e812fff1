/*
 * Provides the cut configuration work item: a command handler opens the application settings
 * dialog, and a helper converts a feet-inch-sixteenths string to millimeters.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI.Commands;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.bribeLioSharedServices.UOM;

namespace MimeRia.Modules.CutConfig
{

    public class CutConfigWorkItem : bribeLioWorkItem 
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public CutConfigWorkItem()
        {
        }

        /// <summary>
        /// CompositeUI invokes this method when the command named CutConfigSettings fires.
        /// </summary>
        [CommandHandler("CutConfigSettings")]
        public void CutConfigSettingsHandler(object source, EventArgs e)
        {
            this.ShowDialog<frmApplicationSettingsView>();
        }

        public decimal ConvertStringToDecimal(string input)
        {
            // The parsed inch count comes back as text, so it goes through double before the
            // inch-to-millimeter conversion and the final decimal; at 25.4 mm per inch, 12 inches
            // gives 304.8.
            string result = StringDimenConvert.GetInstance().ParseFootInchSixteenthsToInches(input, "");
            double inches = Convert.ToDouble(result);
            double mmResults = Infrastructure.bribeLioSharedServices.UOM.UnitConversion.GetInstance().Convert(inches, 
                 Infrastructure.bribeLioSharedServices.UOM.UOM.inch.Name,
                  Infrastructure.bribeLioSharedServices.UOM.UOM.millimeter.Name);
            return(Convert.ToDecimal(mmResults));
        }


    }
}
