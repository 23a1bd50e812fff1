/*
 * Event arguments and delegates for adding a job, or a product within a job, to a batch. Each
 * argument object holds read-only IDs set once in its constructor.
 */
using System;

namespace MimeRia.Modules.Jobs.Interface
{
    public class JobIdEventArgs : EventArgs
    {
        private int id;
        public int Id { get { return id; } }
        public JobIdEventArgs(int id)
            : base()
        {
            this.id = id;
        }
    }

    public class ProductIdEventArgs : EventArgs
    {
        private int prodId;
        private int jobId;
        public int ProdId { get { return prodId; } }
        public int JobId { get { return jobId; } }
        public ProductIdEventArgs(int prodId, int jobId)
            : base()
        {
            this.prodId = prodId;
            this.jobId = jobId;
        }
    }

    public delegate void AddJobToBatchDelegate(object sender, JobIdEventArgs args);
    public delegate void AddProductToBatchDelegate(object sender, ProductIdEventArgs args);
}
