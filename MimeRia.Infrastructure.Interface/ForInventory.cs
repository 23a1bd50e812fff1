using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Interface.Constants;

namespace MimeRia.Infrastructure.Interface
{
    public partial class bribeLioWorkItem
    {
        /// <summary>Whether a view keeps the shell's top-most group shown.</summary>
        public bool TopMostDisplayed { get; set; }

        /// <summary>The shell's tab workspace, where the modules show their main views.</summary>
        public UltraMdiTabWorkspace TabWorkspace { get { return (UltraMdiTabWorkspace)Workspaces[WorkspaceNames.RightWorkspace]; } }

        public void ShowTab(object smartPart, ISmartPartInfo info)
        {
            TabWorkspace.Show(smartPart, info);
        }

        /// <summary>Shows the form registered under that id (in this work item or one under it) as a modal dialog.</summary>
        public DialogResult ShowDialog(string smartPartId)
        {
            return ((Form)FindSmartPart(this, smartPartId)).ShowDialog();
        }

        private static object FindSmartPart(WorkItem workItem, string id)
        {
            object found = workItem.SmartParts.Get(id);
            foreach (KeyValuePair<string, WorkItem> child in workItem.WorkItems)
                found = found ?? FindSmartPart(child.Value, id);
            return found;
        }
    }

    /// <summary>The kinds of check that the config's ValidationTypeMapper maps to validation rules.</summary>
    public partial class ValidationType
    {
        public static readonly ValidationType Integer = new ValidationType { ID = "Integer" };
        public static readonly ValidationType PositiveInteger = new ValidationType { ID = "PositiveInteger" };
        public static readonly ValidationType Null = new ValidationType { ID = "Null" };
        public static readonly ValidationType MandatoryField = new ValidationType { ID = "MandatoryField" };
    }
}

namespace MimeRia.Infrastructure.Interface.Services
{
    public partial interface IiLevelValidationService
    {
        /// <summary>Checks the value (a control's text) by the rule that the config maps the type to.</summary>
        bool Validate(object value, ValidationType type, string fieldName);
    }
}
