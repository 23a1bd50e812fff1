/*
 * Holds the fields of one product record, a PSJBase entity carrying job, quantity, length, bundle,
 * cutting and location details, plus lazily created mark and cut operation collections. Almost
 * every member is a plain get/set pair; ProductName and MaterialListDetailID instead read and
 * write the inherited description and childID fields. GetTreeNodeKey builds a key from the job id
 * rather than a parent id, and ProductCollection compares two lists item by item with the shared
 * reflection helper.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class Product : PSJBase
    {
        private int jobID;
        private int quantity;
        private bool isblocking;
        private bool isCuttable;
        private decimal decimallength;
        private Constants.OutfeedOptimization outfeedOptimization;
        private ProductCollection productCollection;
        private int materialListDetailRootID;
        private Decimal linearFootage;
        private bool isBatched;
        /// <summary>
        /// productID, lengthDescription, bundleNo, plotlabel, cutOrder, siteName and jobName start
        /// as empty strings, while level, projectGroup, panelNumber and state start as null, so
        /// callers reading the latter must allow for null.
        /// </summary>
        private string productID = string.Empty;
        private string level;
        private string projectGroup;
        private int unitSize;
        private string lengthDescription = string.Empty;
        private string panelNumber;
        private string bundleNo = string.Empty;
        private int calculatedBundleCount;
        private Constants.Status status;
        private string plotlabel = string.Empty;
        private MarkoperationCollection markOperations;
        private CutoperationCollection cutOperations;
        private Decimal productDepth;
        private string cutOrder = string.Empty;
        private string siteName = string.Empty;
        private Decimal cadID;
        private string jobName = string.Empty;
        private string state;
        /// <summary>
        /// New products default to a millimeter unit and a job piece function until a caller
        /// overwrites them.
        /// </summary>
        private string uom = "millimeter";
        private string pieceFunction = "job";

        /// <summary>
        /// CalculatedBundleCount is stored as given; nothing in this class computes it from
        /// quantity or unit size.
        /// </summary>
        [IgnoreEqual]
        [IgnoreColumn]
        public int CalculatedBundleCount
        {
            get
            {
                return calculatedBundleCount;
            }
            set
            {
                calculatedBundleCount = value;
            }
        }

        [IgnoreColumn]
        public string PanelNumber
        {
            get
            {
                return panelNumber;
            }
            set
            {
                panelNumber = value;
            }
        }

        [IgnoreColumn]
        public int UnitSize
        {
            get
            {
                return unitSize;
            }
            set
            {
                unitSize = value;
            }
        }

        [IgnoreColumn]
        public Constants.Status JobStatus
        {
            get
            {
                return status;
            }
            set
            {
                status = value;
            }
        }

        /// <summary>
        /// The constructor sets nothing, so every field keeps the defaults declared above.
        /// </summary>
        public Product()
        {
        }

        /// <summary>
        /// Stored in the inherited description field rather than a field of its own, the same field
        /// Project, Site and ProjectGrouping use for their names.
        /// </summary>
        public string ProductName
        {
            get
            {
                return description;
            }
            set
            {
                description = value;
            }
        }

        [IgnoreColumn]
        public int JobID
        {
            get
            {
                return jobID;
            }
            set
            {
                jobID = value;
            }
        }

        [IgnoreColumn]
        public string Level
        {
            get
            {
                return level;
            }
            set
            {
                level = value;
            }
        }

        [IgnoreColumn]
        public string JobName
        {
            get
            {
                return jobName;
            }
            set
            {
                jobName = value;
            }
        }

        [IgnoreColumn]
        public Constants.OutfeedOptimization OutfeedOptimization
        {
            get
            {
                return outfeedOptimization;
            }
            set
            {
                outfeedOptimization = value;
            }
        }

        [IgnoreColumn]
        public string ProductID
        {
            get { return productID; }
            set { productID = value; }
        }
        
        /// <summary>
        /// Backed by the quantity field with no range check, so zero or negative values are stored
        /// as given.
        /// </summary>
        public int ProductQuantity
        {
            get
            {
                return quantity;
            }
            set
            {
                quantity = value;
            }
        }

        public string LengthDescription
        {
            get
            {
                return lengthDescription;
            }
            set
            {
                lengthDescription = value;
            }
        }

        public bool IsBlocking
        {
            get
            {
                return isblocking;
            }
            set
            {
                isblocking = value;
            }
        }

        public bool IsCuttable
        {
            get
            {
                return isCuttable;
            }
            set
            {
                isCuttable = value;
            }
        }

        [IgnoreColumn]
        [IgnoreEqual]
        public MarkoperationCollection MarkOperations
        {
            get
            {
                // Creates an empty collection on first read, so this getter never returns null,
                // though the setter still accepts null and the next read then replaces it.
                markOperations = markOperations == null ? new MarkoperationCollection() : markOperations;
                return markOperations;
            }
            set
            {
                markOperations = value;
            }
        }

        [IgnoreColumn]
        [IgnoreEqual]
        public CutoperationCollection CutOperations
        {
            get
            {
                // Same lazy creation as MarkOperations: a null field is replaced by a new empty
                // collection when read.
                cutOperations = cutOperations == null ? new CutoperationCollection() : cutOperations;
                return cutOperations;
            }
            set
            {
                cutOperations = value;
            }
        }

        [IgnoreColumn]
        public string UOM
        {
            get 
            { 
                return uom; 
            }
            set
            {
                uom = value;
            }
        }


        [IgnoreColumn]
        [IgnoreEqual]
        public Decimal ProductDepth
        {
            get
            {
                return productDepth;
            }
            set
            {
                productDepth = value;
            }
        }

        [IgnoreColumn]
        public Decimal CADID
        {
            get
            {
                return cadID;
            }
            set
            {
                cadID = value;
            }
        }

        [IgnoreColumn]
        public string State
        {
            get
            {
                return state;
            }
            set
            {
                state = value;
            }
        }

        [IgnoreColumn]
        public string PieceFunction
        {
            get
            {
                return pieceFunction;
            }
            set
            {
                pieceFunction = value;
            }
        }

        [IgnoreColumn]
        public string BundleNumber
        {
            get
            {
                return bundleNo;
            }
            set
            {
                bundleNo = value;
            }
        }

        /// <summary>
        /// Stored as decimal here, whereas ProductLengthByLocation keeps its length as double.
        /// </summary>
        [IgnoreColumn]
        public decimal DecimalLength
        {
            get
            {
                return decimallength;
            }
            set
            {
                decimallength = value;
            }
        }

        public string PlotLabel
        {
            get { return plotlabel; }
            set { plotlabel = value; }
        }


        [IgnoreColumn]
        public ProductCollection ProductCollection
        {
            // ProductCollection is not created lazily, so it stays null until assigned.
            get { return productCollection; }
            set { productCollection = value; }
        }

        [IgnoreColumn]
        public string CutOrder
        {
            get { return cutOrder; }
            set { cutOrder = value; }
        }

        [IgnoreColumn]
        public int MaterialListDetailID
        {
            // Reads and writes the inherited childID field, the same field Site exposes as SiteID.
            get { return childID; }
            set { childID = value; }
        }

        [IgnoreColumn]
        public int MaterailListDetailRootID
        {
            get { return materialListDetailRootID ; }
            set { materialListDetailRootID = value; }
        }

        [IgnoreColumn]
        public Decimal LinearFootage
        {
            // LinearFootage is an independent stored value; nothing here computes it from
            // DecimalLength or quantity.
            get { return linearFootage; }
            set { linearFootage = value; }
        }

        [IgnoreColumn]
        public string SiteName
        {
            get { return siteName; }
            set { siteName = value; }
        }

        [IgnoreColumn]
        public bool IsBatched
        {
            get { return isBatched; }
            set { isBatched = value; }
        }

        [IgnoreColumn]
        public string ProjectGroup
        {
            get { return projectGroup; }
            set { projectGroup = value; }
        }

        public string GetTreeNodeKey()
        {
            // Unlike PSJData's key, this one starts with jobID and uses the string ProductID in
            // place of a numeric key, so job 7, UID 3 and ProductID P100 give 7|3|P100| followed
            // by the node type name.
            return jobID + "|" + UID + "|" + ProductID + "|" + NodeType.ToString();
        }
    }

    [Serializable]
    public class ProductCollection : bribeLioCollectionBase<Product>
    {
        /// <summary>
        /// Returns false for null, for an object that is not a ProductCollection, or for a
        /// different count; otherwise compares items pairwise by index, so the same products in
        /// another order are not equal.
        /// </summary>
        public override bool Equals(object obj)
        {
            ProductCollection collection = obj as ProductCollection;
            if (collection == null || collection.Count != Count)
                return false;

            // The inclusive bound Count - 1 covers every index; two empty collections skip the
            // loop and count as equal.
            for (int i = 0; i <= Count - 1; i++)
            {
                if (!bribeLioSharedServices.Helper.bribeLioReflectionHelper.IsEqual(collection[i], this[i]))
                    return false;
            }
            return true;
        }
    }
}
