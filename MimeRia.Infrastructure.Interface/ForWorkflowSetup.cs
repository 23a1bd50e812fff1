using Microsoft.Practices.CompositeUI;

namespace MimeRia.Infrastructure.Interface
{
    public abstract partial class bribeLioPresenterBase<TView>
    {
        /// <summary>The work item that the presenter is built in.</summary>
        [ServiceDependency]
        public WorkItem WorkItem { get; set; }
    }
}
