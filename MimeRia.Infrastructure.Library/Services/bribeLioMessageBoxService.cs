/*
 * Turns message requests into WinForms message boxes. Every ShowDialog and ShowDialogForMessageId
 * overload funnels into Show; the id overloads first go through ShowById, which resolves the text,
 * title and icon kind from the config. Show picks buttons and icon from the DisplayOption and
 * remembers ShowOnce texts in a list kept per service instance.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using Message = MimeRia.Infrastructure.Interface.Message;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// Message boxes, with texts given or taken by id from the config's Messages ({0} takes the
    /// parameter; the message's Title and Type serve when the caller gives no title or kind). A
    /// Yes/No box answers OK for Yes and Cancel for No; a ShowOnce text is shown once a run.
    /// </summary>
    public partial class bribeLioMessageBoxService : IiLevelMessageBoxService
    {
        private readonly IiLevelConfigService configService;
        /// <summary>
        /// Matching is on the final formatted text, so the same id with a different parameter
        /// counts as a new text and is shown again.
        /// </summary>
        private readonly List<string> shownOnce = new List<string>();

        [InjectionConstructor]
        public bribeLioMessageBoxService([ServiceDependency] IiLevelConfigService configService)
        {
            this.configService = configService;
        }

        public DialogResult ShowDialog(string message) { return Show(message, null, null, null); }
        public DialogResult ShowDialog(string message, DisplayOption option) { return Show(message, option, null, null); }
        public DialogResult ShowDialog(string message, DisplayOption option, string title) { return Show(message, option, title, null); }

        public DialogResult ShowDialogForMessageId(string messageId) { return ShowById(messageId, null, null, null); }
        public DialogResult ShowDialogForMessageId(string messageId, DisplayOption option) { return ShowById(messageId, null, option, null); }
        public DialogResult ShowDialogForMessageId(string messageId, DisplayOption option, string title) { return ShowById(messageId, null, option, title); }
        public DialogResult ShowDialogForMessageId(string messageId, string parameter) { return ShowById(messageId, parameter, null, null); }
        public DialogResult ShowDialogForMessageId(string messageId, string parameter, DisplayOption option) { return ShowById(messageId, parameter, option, null); }
        public DialogResult ShowDialogForMessageId(string messageId, string parameter, DisplayOption option, string title) { return ShowById(messageId, parameter, option, title); }

        private DialogResult ShowById(string messageId, string parameter, DisplayOption? option, string title)
        {
            // The first message whose Id equals messageId wins; string.Format throws if its value
            // uses a placeholder other than {0} or has unescaped braces.
            foreach (Message message in configService.GetConfig().Messages)
                if (message.Id == messageId)
                    return Show(parameter == null ? message.Value : string.Format(message.Value, parameter), option, title ?? message.Title, message.Type);
            // An unknown id is shown as the id itself, e.g. id X with parameter P shows "X: P",
            // with no title or type from the config.
            return Show(parameter == null ? messageId : messageId + ": " + parameter, option, title, null);
        }

        private DialogResult Show(string text, DisplayOption? option, string title, string type)
        {
            if (option == DisplayOption.ShowOnce)
            {
                if (shownOnce.Contains(text))
                    return DialogResult.OK;
                shownOnce.Add(text);
            }
            MessageBoxButtons buttons = MessageBoxButtons.OK;
            MessageBoxIcon icon = MessageBoxIcon.None;
            // Options not listed here, including ShowOnce and null, keep a plain OK box with no
            // icon.
            switch (option)
            {
                case DisplayOption.OKCancel: case DisplayOption.OkCancel: case DisplayOption.OK_CANCEL: buttons = MessageBoxButtons.OKCancel; icon = MessageBoxIcon.Question; break;
                case DisplayOption.YesNo: buttons = MessageBoxButtons.YesNo; icon = MessageBoxIcon.Question; break;
                case DisplayOption.YesNoCancel: buttons = MessageBoxButtons.YesNoCancel; icon = MessageBoxIcon.Question; break;
                case DisplayOption.Warning: case DisplayOption.Alert: icon = MessageBoxIcon.Warning; break;
                case DisplayOption.Error: icon = MessageBoxIcon.Error; break;
                case DisplayOption.Information: icon = MessageBoxIcon.Information; break;
            }
            // Type is parsed case-insensitively as a MessageBoxIcon name, e.g. "warning" gives
            // Warning; when it does not parse, TryParse leaves icon at None.
            if (icon == MessageBoxIcon.None && type != null)
                Enum.TryParse(type, true, out icon);
            DialogResult result = MessageBox.Show(text, title ?? Application.ProductName, buttons, icon);
            // Callers can test a Yes/No box for OK as they would an OK/Cancel box; YesNoCancel
            // results pass through unchanged.
            if (buttons == MessageBoxButtons.YesNo)
                return result == DialogResult.Yes ? DialogResult.OK : DialogResult.Cancel;
            return result;
        }
    }
}
