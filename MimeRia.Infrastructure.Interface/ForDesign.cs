using System.Windows.Forms;

namespace MimeRia.Infrastructure.Interface
{
    public partial class bribeLioWorkItem
    {
        /// <summary>Shows the form as ShowDialog(id) does, after calling its public method of that name, which sets up what it shows.</summary>
        public DialogResult ShowDialog(string smartPartId, string showMethod)
        {
            Form form = (Form)FindSmartPart(this, smartPartId);
            form.GetType().GetMethod(showMethod).Invoke(form, null);
            return form.ShowDialog();
        }
    }
}

namespace MimeRia.Infrastructure.Interface.Services
{
    public partial interface IiLevelConfigService
    {
        /// <summary>The section of the config file of that type (e.g. bribeLioAppSettings).</summary>
        T GetConfig<T>() where T : class;
    }
}
