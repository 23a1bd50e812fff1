/*
 * Holds one staged inventory movement: product, work order, length with its unit, quantity, and
 * source and destination locations. InventoryMgr builds these objects from stored staging rows and
 * also turns them back into new staging rows. Each property is a plain get/set over its own field.
 * Numeric fields start at zero, and the strings start as null.
 */
using System;

using MimeRia.Infrastructure.JalriTo;


namespace MimeRia.Infrastructure.JalriTo
{
    /// <summary>
    /// Marked Serializable so instances can pass through .NET runtime serialization.
    /// </summary>
    [Serializable]
    public class InventoryItem
    {
        /// <summary>
        /// Only rows that InventoryMgr has read back get a real ID. When new rows are created from
        /// these objects, this value is ignored.
        /// </summary>
        private int _invertoryStagingID = 0;
        private string _productID; 
        private string _workOrderName;
        /// <summary>
        /// The length is measured in the unit held by _uom.
        /// </summary>
        private decimal _len = 0;
        private int _qty = 0;
        private string _sourceLocaiton;
        private string _destLocaiton;
        private int _productionrunID;
        /// <summary>
        /// Stays an empty string when no work order in the run matches WorkOrderName.
        /// </summary>
        private string _workOrderID;
        private string _uom;

        #region Properties
        public int InvertoryStagingID
        {
            get { return _invertoryStagingID; }
            set { _invertoryStagingID = value; }
        }

        public string ProductID
        {
            set { _productID = value; }
            get { return _productID; }
        }

        public string WorkOrderName
        {
            set { _workOrderName = value; }
            get { return _workOrderName; }
        }

        public decimal Len
        {
            set { _len = value; }
            get { return _len; }
        }
        
        public int Qty
        {
            set { _qty = value; }
            get { return _qty; }
        }

        public string SourceLocaiton
        {
            set { _sourceLocaiton = value; }
            get { return _sourceLocaiton; }
        }

        public string DestLocaiton
        {
            set { _destLocaiton = value; }
            get { return _destLocaiton; }
        }

        public int ProductionrunID
        {
            set { _productionrunID = value; }
            get { return _productionrunID; }
        }

        public string WorkOrderID
        {
            set { _workOrderID = value; }
            get { return _workOrderID; }
        }

        public string UOM
        {
            set { _uom = value; }
            get { return _uom; }
        }
        #endregion
        
        public InventoryItem()
        {
        }
    }
}
