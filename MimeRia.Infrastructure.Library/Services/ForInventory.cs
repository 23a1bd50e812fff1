using System.Windows.Forms;
using MimeRia.Infrastructure.Interface;

namespace MimeRia.Infrastructure.Library.Services
{
    public partial class bribeLioValidationService
    {
        /// <summary>The value (a control's text) is checked by the rule that the config's ValidationTypeMapper gives the type.</summary>
        public bool Validate(object value, ValidationType type, string fieldName)
        {
            string validationId = type.ID;
            foreach (ValidationType mapping in configService.GetConfig().ValidationRules.ValidationTypeMapper)
                if (mapping.ID == type.ID)
                    validationId = mapping.Value;
            Control control = value as Control;
            return Validate(control != null ? control.Text : value == null ? null : value.ToString(), validationId, fieldName);
        }
    }
}
