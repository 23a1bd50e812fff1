/*
 * Finds a validation rule by ID in the config and matches the value against the rule's regular
 * expression. A failing value is reported through the message box service before answering false.
 */
using System;
using System.Text.RegularExpressions;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// Checks a value against a rule of the config's ValidationRules (by ID); a value that fails
    /// shows the rule's message, with the field name as {0}, and answers false.
    /// </summary>
    public partial class bribeLioValidationService : IiLevelValidationService
    {
        private readonly IiLevelConfigService configService;
        private readonly IiLevelMessageBoxService messageBoxService;

        [InjectionConstructor]
        public bribeLioValidationService([ServiceDependency] IiLevelConfigService configService, [ServiceDependency] IiLevelMessageBoxService messageBoxService)
        {
            this.configService = configService;
            this.messageBoxService = messageBoxService;
        }

        public bool Validate(string value, string validationId, string fieldName)
        {
            foreach (Validation rule in configService.GetConfig().ValidationRules.ValidationCollection)
            {
                if (rule.ID != validationId)
                    continue;
                // A null value is tested as an empty string; IsMatch finds the pattern anywhere
                // unless the rule anchors it with ^ and $, e.g. \d+ accepts "a1".
                if (Regex.IsMatch(value ?? string.Empty, rule.RegularExpression))
                    return true;
                DisplayOption option;
                // An empty or unparsable DisplayOption leaves option at the enum's default value,
                // which is passed on as it is.
                Enum.TryParse(rule.DisplayOption, true, out option);
                messageBoxService.ShowDialogForMessageId(rule.MessageID, fieldName, option);
                return false;
            }
            throw new ArgumentException("No validation rule has the ID " + validationId + ".", "validationId");
        }
    }
}
