using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Module.UI;

namespace MimeRia.Infrastructure.Module
{
    /// <summary>
    /// A logic to get the login form
    /// </summary>
    internal class bribeLioLoginViewFactory
    {
        /// <summary>
        /// A function return a login form instance
        /// </summary>
        public static IiLevelLoginView GetLoginView()
        {
            return new frmLogin();
        }
    }
}
