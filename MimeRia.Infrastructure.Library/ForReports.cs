namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>Base of the modules' business services.</summary>
    public class bribeLioBusinessService
    {
    }
}

namespace MimeRia.Infrastructure.Library
{
    /// <summary>The job-tree node that was selected or saved.</summary>
    public partial class JobNodeDataArgs : System.EventArgs
    {
        public JobNodeDataArgs(MimeRia.Infrastructure.Interface.BusinessEntities.PSJData psjData)
        {
            PsjData = psjData;
        }

        public MimeRia.Infrastructure.Interface.BusinessEntities.PSJData PsjData { get; }
    }
}

namespace MimeRia.Infrastructure.Library.UI
{
    public partial class bribeLioUserControlBase
    {
        /// <summary>The types of the items the view takes, as the designer sets them.</summary>
        public System.Collections.ArrayList TypeFilterList { get; set; }
    }
}
