/*
 * Holds one line item of a PMD file: plan, floor, CAD id, panel, bundle and cut order labels,
 * quantity, product, length with its unit, and the cut and mark operations that apply to it. Every
 * property reads or writes its backing field directly, with no validation or change tracking.
 */
using System;
using JalriTo = MimeRia.Infrastructure.JalriTo;
using OrmLib;
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class PMDItem:bribeLioBusinessEntityBase
    {
        /// <summary>
        /// String fields start with fixed defaults rather than null, so an item built without
        /// setting them still returns these values when read.
        /// </summary>
        private string planName = "MLX";
        private string floor = "floor";
        /// <summary>
        /// CADID and Quantity start at 0 until set.
        /// </summary>
        private int cadID;
        private string lineType = "1";
        private string plotLabel = string.Empty;
        private string panel = "P#";
        private string bundle = "B#";
        private string cutOrder = "CO#";
        private int quantity;
        private string comments = string.Empty;
        private string xPertId = string.Empty;
        private string productName = string.Empty;
        /// <summary>
        /// The yes/no flags are held as the strings "True" and "False" rather than bool, so callers
        /// compare or parse text.
        /// </summary>
        private string isCuttable = "True";
        private string isBlkPanel = "False";
        private string uom = "mm";
        /// <summary>
        /// Length is text that starts as "0". DecimalLength starts empty and is not derived from
        /// Length anywhere in this class.
        /// </summary>
        private string length = "0";
        private string decimalLength = string.Empty;
        /// <summary>
        /// Taken from the local clock when the item is constructed, and changed only if a caller
        /// assigns DateTime.
        /// </summary>
        private DateTime dateTime = DateTime.Now;
        /// <summary>
        /// Each item gets its own empty operation collections, so operations added to one item are
        /// not shared with another.
        /// </summary>
        private CutoperationCollection cutOperations = new CutoperationCollection();
        private MarkoperationCollection markOperations = new MarkoperationCollection();

        public string PlanName
        {
            get { return planName; }
            set { planName = value; }
        }

        public string Floor
        {
            get { return floor; }
            set { floor = value; }
        }

        public int CADID
        {
            get { return cadID; }
            set { cadID = value; }
        }

        public string LineType
        {
            get { return lineType; }
            set { lineType = value; }
        }

        public string PlotLabel
        {
            get { return plotLabel; }
            set { plotLabel = value; }
        }

        public string Panel
        {
            get { return panel; }
            set { panel = value; }
        }

        public string Bundle
        {
            get { return bundle; }
            set { bundle = value; }
        }

        public string CutOrder
        {
            get { return cutOrder; }
            set { cutOrder = value; }
        }

        public int Quantity
        {
            get { return quantity; }
            set { quantity = value; }
        }

        public string Comments
        {
            get { return comments; }
            set { comments = value; }
        }

        public string XpertID
        {
            get { return xPertId; }
            set { xPertId = value; }
        }

        public string ProductName
        {
            get { return productName; }
            set { productName = value; }
        }

        public string IsCuttable
        {
            get { return isCuttable; }
            set { isCuttable = value; }
        }

        public string IsBlkPanel
        {
            get { return isBlkPanel; }
            set { isBlkPanel = value; }
        }

        public string UOM
        {
            get { return uom; }
            set { uom = value; }
        }

        public string Length
        {
            get { return length; }
            set { length = value; }
        }

        public string DecimalLength
        {
            get { return decimalLength; }
            set { decimalLength = value; }
        }

        public DateTime DateTime
        {
            get { return dateTime; }
            set { dateTime = value; }
        }

        public CutoperationCollection CutOperations
        {
            get { return cutOperations; }
            set { cutOperations = value; }
        }

        public MarkoperationCollection MarkOperations
        {
            get { return markOperations; }
            set { markOperations = value; }
        }  
    }
}
