using System;
using System.Collections;

namespace MimeRia.Modules.Jobs.Helper.JobImporting
{
    //======================================================
    // Description: dataset written to by Opening a mtl file in
    //				ffmap, and used to display a report at end of process.
    //
    public class ImportReportDataset
    {

        private static ImportReportDataset INSTANCE = new ImportReportDataset();
        private ArrayList _arrayDescMismatch;
        private ArrayList _arrayIDMissing;
        private String _jobName;
        private String _pmdFile;

        public ArrayList DescriptionMismatches
        {
            get { return _arrayDescMismatch; }
        }
        public ArrayList MissingProducts
        {
            get { return _arrayIDMissing; }
        }
        public String JobName
        {
            get { return _jobName; }
            set { _jobName = value; }
        }
        public String PMDFile
        {
            get { return _pmdFile; }
            set { _pmdFile = value; }
        }

        /**
         * Prevents other classes from instantiating this dataset.
         */
        private ImportReportDataset()
        {
            _arrayDescMismatch = new ArrayList();
            _arrayIDMissing = new ArrayList();
        }

        public static ImportReportDataset GetInstance()
        {
            return INSTANCE;
        }

        //==================================================
        // Description: Add a mismatched description to the
        //				array list for printing of a report
        //				at the end of the import.
        //
        public void AddDescriptionMismatch(String XpertID, String importDescription, String PRIVEZODescription)
        {
            // Each entry is a three-item list in the order ID, import description, stored
            // description.
            ArrayList mismatch = new ArrayList();
            mismatch.Add(XpertID);
            mismatch.Add(importDescription);
            mismatch.Add(PRIVEZODescription);
            _arrayDescMismatch.Add(mismatch);
        }

        public void AddMissingProduct(String XpertID, String importDescription)
        {
            // Each entry is a two-item list in the order ID, import description.
            ArrayList missingProd = new ArrayList();
            missingProd.Add(XpertID);
            missingProd.Add(importDescription);
            _arrayIDMissing.Add(missingProd);
        }

        //===============================================
        // Description: Clears the data holder.
        //
        public void Clear()
        {
            _arrayDescMismatch.Clear();
            _arrayIDMissing.Clear();
            _jobName = "";
            _pmdFile = "";
        }

        private class NestedInstance
        {
            static NestedInstance()
            {
            }

            public NestedInstance()
            {
            }
        }

    }

}
