/*
 * A small fixed-size dialog that lets the user pick a job group and then one of its job types, and
 * hands that pair to its presenter to load a workflow. The presenter arrives through the
 * write-only Presenter property, which also points the presenter's View back at this form; it has
 * to be set before the form loads, because OnLoad calls into it. On load the group list is filled,
 * the first group is selected, and the type list is refilled for that group, and each later group
 * change repeats the refill. OK passes both selections to the presenter and closes with
 * DialogResult.OK, while Cancel only closes.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.SmartParts;

using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.UI;

namespace MimeRia.Modules.WorkflowSetup
{
    #region SmartPart Decoration
    [SmartPart]
    #endregion // SmartPart Decoration
    public partial class OpenWorkflowDialog : bribeLioViewBase, IOpenWorkflowDialog
    {
        #region Data Members
        OpenWorkflowDialogPresenter _presenter;
        #endregion // Data Members

        #region Constructors
        public OpenWorkflowDialog()
        {
            InitializeComponent();

            // Replaces the designer's type-only data sources with empty collections, so both boxes
            // are bound to a real but empty list until OnLoad fills them.
            workflowJobGroupCollectionBindingSource.DataSource = new WorkflowJobGroupCollection();
            workflowJobTypeCollectionBindingSource.DataSource = new WorkflowJobTypeCollection();
        }
        #endregion // Constructors

        #region Properties
        #region Public

        /// <summary>
        /// The object builder creates a fresh presenter for each dialog and injects it through this
        /// setter.
        /// </summary>
        [CreateNew]
        public OpenWorkflowDialogPresenter Presenter
        {
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }
        #endregion // Public
        #endregion // Properties

        #region Event Handlers
        protected override void OnLoad(EventArgs e)
        {
            _presenter.OnViewReady();

            // Disable the context menu of combo box.
            jobGroupComboBox.ContextMenu = new System.Windows.Forms.ContextMenu();
            jobTypeComboBox.ContextMenu = new System.Windows.Forms.ContextMenu();

            //Get Workflow job group and workflow job types collection.
            workflowJobGroupCollectionBindingSource.DataSource = _presenter.GetJobGroupCollection();
            // Mono's combo box selects no item when its list is filled anew; the first one is chosen as on .NET.
            if (jobGroupComboBox.Items.Count > 0) jobGroupComboBox.SelectedIndex = 0;
            //Bind job type list with respect to the first job group in the list.
            jobGroupComboBox_SelectedIndexChanged(null,null);
        }

        /// <summary>
        /// Runs on user changes and once directly from OnLoad. When no group is selected, for
        /// example because the group list is empty, the type list is left as it was.
        /// </summary>
        private void jobGroupComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (jobGroupComboBox.SelectedItem != null)
            {
                workflowJobTypeCollectionBindingSource.DataSource = _presenter.GetJobTypes(((WorkflowJobGroup)jobGroupComboBox.SelectedItem).JobGroupId);
                // Preselects the first type so that OK has a type to pass even if the user never
                // opens this box. If the group has no types, nothing is selected.
                if (jobTypeComboBox.Items.Count > 0) jobTypeComboBox.SelectedIndex = 0;
            }
        }

        private void cancelButton_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void okButton_Click(object sender, EventArgs e)
        {
            //Get Workflow and assign it to currentworkflow property of WorkflowWorkItem.
            _presenter.SetWorkflow((WorkflowJobGroup)jobGroupComboBox.SelectedItem,(WorkflowJobType)jobTypeComboBox.SelectedItem);
            
            DialogResult = DialogResult.OK;
            Close();
        }
        #endregion // Event Handlers

        #region IDisposable Members
        /// <summary>
        /// Only an explicit dispose releases the presenter and the designer components; finalizer
        /// calls go straight to the base.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if(_presenter != null)
                {
                    _presenter.Dispose();
                }

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        #endregion // IDisposable Members
    }
}
