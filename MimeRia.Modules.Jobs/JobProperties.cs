/*
 * A WinForms smart part that shows one Job's properties in read-only Infragistics editors and
 * reschedules the job when the user changes its group, type or ship date. PopulateData fills the
 * editors from a job, loads the lookup lists through the presenter and raises
 * JobProcessCollectionChanged; PopulateDataFromControl and
 * bribeLioUtility.PopulateObjectFromControl copy the editors back into the job. The group, type
 * and ship-date drop-downs each record the old value in BeforeDropDown and act in AfterCloseUp,
 * asking for confirmation when the job has a saved workflow, then calling the presenter and
 * refilling the panel from the job it returns. The job field is shared by every handler, so the
 * presenter must be injected and PopulateData must run before the user opens any drop-down.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.UI;
using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.EventBroker;
using Infragistics.Win.UltraWinEditors;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Library.Helper;
using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;
using UltraEventArgs = MimeRia.Infrastructure.Interface.EventArgs<MimeRia.Infrastructure.Interface.BusinessEntities.Job>;
using MimeRia.Infrastructure.bribeLioSharedServices;
using System.Drawing;

namespace MimeRia.Modules.Jobs
{
    [SmartPart]
    public partial class JobProperties : bribeLioUserControlBase, IJobProperties           
    { 
        /// <summary>
        /// Published through the event broker to subscribers in the same WorkItem;
        /// RaiseJobProcessCollectionChanged is the only place it is raised.
        /// </summary>
        [EventPublication("topic://bribeLioEventBroker/JobProcessCollectionChanged", PublicationScope.WorkItem)]
        public event EventHandler<UltraEventArgs> JobProcessCollectionChanged;
        
        /// <summary>
        /// The job on display; PopulateData and PopulateDataFromControl set it, and ScheduleJob and
        /// ShipmentDate_AfterCloseUp replace it with the job the presenter returns.
        /// </summary>
        private Job job = null;

        /// <summary>
        /// Write-only from outside; ObjectBuilder supplies a new presenter through the CreateNew
        /// property below, and this field is the only reference the handlers use.
        /// </summary>
        private JobPropertiesPresenter _presenter;
        [CreateNew]
        public JobPropertiesPresenter Presenter
        {
            set
            {
                _presenter = value;
                // The view is attached as soon as ObjectBuilder injects the new presenter, before
                // any data is loaded.
                _presenter.View = this;
            }
        }

        public JobProperties()
        {
            // Builds the editors and wires the drop-down and key handlers that drive rescheduling.
            InitializeComponent();
        }
        protected override void OnLoad(EventArgs e)
        {
            // An empty context menu replaces the default editor menu, so the date cannot be pasted
            // in and bypass the reschedule.
            ShipmentDate.ContextMenu = new ContextMenu();
        }
        #region IJobProperties Members

        /// <summary>
        /// The setters repoint only the field; the control added to Controls in InitializeComponent
        /// stays on the panel.
        /// </summary>
        public UltraComboEditor CBxJobGroup
        {
            get { return cbJobGroup; }
            set { cbJobGroup = value; }
        }
        
        public UltraComboEditor CBxJobType
        {
            get { return cbJobType; }
            set { cbJobType = value; }
        }
        
        public UltraComboEditor CBxJobLocation
        {
            get { return cbJobLocation; }
            set { cbJobLocation = value; }
        }

        public UltraComboEditor CBxOutfeedOpt 
        {
            get { return cbOutfeedOpt; }
            set { cbOutfeedOpt = value; }
        }

        public UltraComboEditor CBxStatus 
        {
            get { return cbStatus; }
            set { cbStatus = value; }
        }
        
        public UltraTextEditor TxtJobName 
        {
            get { return txtJobName; }
            set { txtJobName = value; } 
        }
        
        public UltraTextEditor TxtJobNo 
        {
            get { return txtJobNo; } 
            set { txtJobNo = value; }
        }

        public Infragistics.Win.Misc.UltraLabel LblShipmentDate
        {
            get { return lblShipmentDate; }
            set { lblShipmentDate = value; }
        }

        public Infragistics.Win.UltraWinEditors.UltraTextEditor TxtNotes
        {
            get { return txtNotes; }
            set { txtNotes = value; }
        }

        /// <summary>
        /// Exposes the editor field named ShipmentDate under a different name for the
        /// IJobProperties interface.
        /// </summary>
        public UltraDateTimeEditor ShipmentDateEditor
        {
            get { return ShipmentDate; }
            set { ShipmentDate = value; }
        }
        #endregion

        #region PopulateData

        /// <summary>
        /// Copies every editor back into the given job and makes it the panel's current job; the
        /// group, type and outfeed combos must each have a selection.
        /// </summary>
        public void PopulateDataFromControl(Job job)
        {
            // Stored first, so the handlers that run afterwards act on this same instance.
            this.job = job;
            job.JobName = this.txtJobName.Text.Trim();
            job.JobNumber = this.txtJobNo.Text.Trim();
            job.Notes = this.txtNotes.Text.Trim();
            // The combo's data values come from GetEnumDescAsCollection in PopulateData, and
            // EntityHelper turns the selected one back into the job's outfeed setting.
            job.OutfeedOptimization = EntityHelper.ConvertToOpfeedOptimization(this.cbOutfeedOpt.SelectedItem.DataValue.ToString());
            // With no selection, the job keeps the group it already had.
            if (this.cbJobGroup.SelectedItem != null)
                job.JobGroup = (WorkflowJobGroup)this.cbJobGroup.SelectedItem.ListObject;
            // The creation date round-trips through the label's short-date text, so the time of
            // day is lost and parsing follows the current culture.
            job.CreationDate = DateTime.Parse(this.lblShowCreationDate.Text);
            // With no location chosen, a placeholder location named by a single space is stored
            // instead of null.
            if(this.cbJobLocation.SelectedItem != null)
                job.JobLocation = (JobLocation)this.cbJobLocation.SelectedItem.ListObject;
            else
            {
                job.JobLocation = new JobLocation();
                job.JobLocation.JobLocationName = " ";
            }
            // As with the group, no selection leaves the job's type unchanged.
            if (this.cbJobType.SelectedItem != null)
                job.WorkflowJobType = (WorkflowJobType)this.cbJobType.SelectedItem.ListObject;
            // Throws if the editor holds no value, since the value is cast straight to DateTime.
            job.ShipDate = (DateTime)this.ShipmentDate.Value;
        } 

        /// <summary>
        /// Bind the status and outfeed lists before selecting from them, since FindString only
        /// searches items that are already loaded.
        /// </summary>
        public void PopulateData(Job job)
        {
            this.job = job;
            // Each call adds another handler to the job and to the name editor; PopulateData runs
            // after every reschedule, so handlers accumulate on a reused job.
            job.PropertyChanged += new PropertyChanged(job_PropertyChanged);
            txtJobName.PropertyChanged += new Infragistics.Win.PropertyChangedEventHandler(JobsWorkItem.TextEditor_PropertyChanged);
            // Both enum lists are rebound on every call, which clears any earlier selection before
            // the FindString lookups below.
            cbStatus.DataSource = bribeLioUtility.GetEnumAsCollection(typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status));
            cbOutfeedOpt.DataSource = bribeLioUtility.GetEnumDescAsCollection(typeof(MimeRia.Infrastructure.Interface.BusinessEntities.Constants.OutfeedOptimization));

            txtJobName.Text = job.JobName;
            txtJobNo.Text = job.JobNumber;
            txtNotes.Text = job.Notes;
            lblShowCreationDate.Text = job.CreationDate.ToShortDateString();
            // Selects the item whose text matches the status name; job_PropertyChanged keeps this
            // selection current later.
            cbStatus.SelectedIndex = cbStatus.FindString(job.Status.ToString());
            // Matched by description text, because the outfeed list is built from the enum
            // descriptions rather than the names.
            cbOutfeedOpt.SelectedIndex = cbOutfeedOpt.FindString(MimeRia.Infrastructure.Library.Helper.bribeLioUtility.GetEnumDescription(job.OutfeedOptimization));

            // Job types and locations are loaded only when the job has a group, because both lists
            // are keyed by the group's id.
            cbJobGroup.DataSource = _presenter.GetWorkflowJobGroupsWithJobTypes();
            // DisplayMember makes each item show JobGroupName, which is the text FindString
            // matches on the next lines.
            cbJobGroup.DisplayMember = "JobGroupName";
            
            if (job.JobGroup != null)
            {
                // The next line reads SelectedItem, so the job's group name must appear in the
                // list the presenter returned.
                cbJobGroup.SelectedIndex = cbJobGroup.FindString(job.JobGroup.JobGroupName.ToString());
                
                populatedWFJobTypeComboBox(((WorkflowJobGroup)cbJobGroup.SelectedItem.ListObject).JobGroupId);
                
                // Falls back to the first listed type when none matches by name; the list must
                // hold at least one item.
                cbJobType.SelectedItem = FindJobTypeFromValueList(cbJobType.Items, job.WorkflowJobType);
                populateJobLocationsComboBox(((WorkflowJobGroup)cbJobGroup.SelectedItem.ListObject).JobGroupId);
                // job.JobLocation is dereferenced here, so a job with a group must also carry a
                // location object.
                cbJobLocation.SelectedIndex = cbJobLocation.FindString(job.JobLocation.JobLocationName);                                
            }

            // DateTime.MinValue marks an unset ship date, so the editor keeps its current value
            // instead of showing that date.
            if (job.ShipDate != DateTime.MinValue)
            {
                this.ShipmentDate.Value = job.ShipDate;
            }

            
            // Sent after every fill, including each reschedule, so subscribers in the same
            // WorkItem refresh the job's process list.
            this.RaiseJobProcessCollectionChanged(new UltraEventArgs(job));
        }

        /// <summary>
        /// Returns the item whose type name equals the job's; for a list [A, B, C] and type B it
        /// returns B, and for type D it returns A. workflowJobType must not be null.
        /// </summary>
        private Infragistics.Win.ValueListItem FindJobTypeFromValueList(Infragistics.Win.ValueListItemsCollection valueListItemsCollection, WorkflowJobType workflowJobType)
        {
            Infragistics.Win.ValueListItem defaultItem = valueListItemsCollection[0];
            foreach (Infragistics.Win.ValueListItem item in valueListItemsCollection)
            {
                // Matches by type name, not by reference, because the list holds fresh objects
                // from the presenter; with duplicate names the last match wins.
                if (((WorkflowJobType)item.ListObject).JobTypeName == workflowJobType.JobTypeName)
                {
                    defaultItem = item;
                }
            }
            return defaultItem;
        }
        #endregion

        #region cbJobGroup events

        /// <summary>
        /// Starts at -1, so before the first BeforeDropDown any selection counts as a change.
        /// </summary>
        private int cbJobGroupIndexTemp = -1;

        private void cbJobGroup_BeforeDropDown(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Remembers the selection before the list opens so AfterCloseUp can tell a real change
            // from a reopen and can roll back on refusal.
            cbJobGroupIndexTemp = cbJobGroup.SelectedIndex;
        }

        private void cbJobGroup_AfterCloseUp(object sender, EventArgs e)
        {
            // Confirmation is asked only for jobs that already have a saved workflow; new jobs
            // change group without a prompt.
            if (cbJobGroup.SelectedItem != null && cbJobGroup.SelectedIndex != cbJobGroupIndexTemp)
            {
                // Defaults to true so that jobs without a saved workflow go ahead without a
                // prompt.
                bool succeeded = true;
                if (_presenter.JobHasSavedWorflow(job))
                {
                    succeeded = _presenter.ConfirmChangeJobWorkflow("Job Group");
                }

                if (succeeded)
                {
                    // The old processes belong to the previous group's workflow; they are dropped
                    // before the type handler reschedules the job.
                    job.JobProcessCollection = null;
                    // The type list is reloaded before Items[0] is read, so the default type comes
                    // from the new group; the list must not be empty.
                    populatedWFJobTypeComboBox(((WorkflowJobGroup)cbJobGroup.SelectedItem.ListObject).JobGroupId);
                    job.JobGroup = (WorkflowJobGroup)cbJobGroup.SelectedItem.ListObject;
                    cbJobType.SelectedItem = cbJobType.Items[0];
                    // Resetting the saved index to -1 makes the direct call to
                    // cbJobType_AfterCloseUp see a change even if index 0 was already selected, so
                    // the job is always rescheduled for the new group.
                    cbJobTypeIndexTemp = -1;
                    populateJobLocationsComboBox(((WorkflowJobGroup)cbJobGroup.SelectedItem.ListObject).JobGroupId);
                    // Picks the last location in the newly loaded list as the default for the new
                    // group; this throws if the list is empty.
                    cbJobLocation.SelectedItem = cbJobLocation.Items[cbJobLocation.Items.Count - 1];
                    // Redraws the combo so the new default location shows at once.
                    cbJobLocation.Refresh();
                    // Called with null arguments; the handler reads only the combo state, so it
                    // runs the same confirmation and scheduling path as a user pick.
                    cbJobType_AfterCloseUp(null, null);
                }
                else
                {
                    // Restores the selection from before the drop-down when the user declines,
                    // leaving the job's group and workflow untouched.
                    cbJobGroup.SelectedIndex = cbJobGroupIndexTemp;
                }
            }

        }

        #endregion //cbJobGroup events

        #region cbJobType events

        /// <summary>
        /// Shared with cbJobGroup_AfterCloseUp, which sets it to -1 to force a reschedule.
        /// </summary>
        private int cbJobTypeIndexTemp = -1;

        private void cbJobType_BeforeDropDown(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Captured so AfterCloseUp can detect a change and can roll back if the user declines.
            cbJobTypeIndexTemp = cbJobType.SelectedIndex;
        }

        private void cbJobType_AfterCloseUp(object sender, EventArgs e)
        {
            if (cbJobType.SelectedItem != null && cbJobType.SelectedIndex != cbJobTypeIndexTemp)
            {
                bool succeeded = true;
                if (_presenter.JobHasSavedWorflow(job))
                {
                    succeeded = _presenter.ConfirmChangeJobWorkflow("Job Type");
                }

                if (succeeded)
                {
                    // Copies every editor into the job and makes it current before scheduling, so
                    // the presenter sees the panel's current values together with the new type.
                    PopulateDataFromControl(job);

                    // Set again through an as cast after the copy; the presenter schedules with
                    // this type.
                    job.WorkflowJobType = cbJobType.SelectedItem.ListObject as WorkflowJobType;
                    // Cleared here so a job-type change always gets a fresh retry; ScheduleJob
                    // sets it once its single retry starts and nothing else resets it.
                    stopRecursion = false;
                    ScheduleJob();
                }
                else
                {
                    // Puts back the type that was selected before the drop-down opened.
                    cbJobType.SelectedIndex = cbJobTypeIndexTemp;
                }
            }
        }



        #endregion //cbJobType events

        #region ScheduleJob
        /// <summary>
        /// Shared between nested ScheduleJob calls and cleared only by cbJobType_AfterCloseUp.
        /// </summary>
        private bool stopRecursion = false;
        private void ScheduleJob()
        {
            try
            {
                // The presenter returns the scheduled job; the panel is refilled from that result,
                // which then becomes the current job.
                Job job = _presenter.ScheduleJob(this.job);
                // This local job is the presenter's result and hides the field inside the try
                // block only.
                bool wereSomeJobProcessesInThePast = this._presenter.WereJobProcessesScheduledInThePast(job.JobProcessCollection);
                if(wereSomeJobProcessesInThePast)
                {
                    this._presenter.AlertJobProcessesInPast();
                }
                // Makes the scheduled job current and raises JobProcessCollectionChanged for it.
                PopulateData(job);
            }
            catch (ApplicationException ex)
            {
                // The first ApplicationException triggers one retry after reloading the controls
                // and copying them back into the job; a second failure while stopRecursion is set
                // is rethrown, so scheduling is tried at most twice per call.
                if (stopRecursion)
                {
                    throw ex;
                }

                // The try block's local is out of scope here, so this is the field: the job that
                // was sent to the presenter. It is shown again and then written back from the
                // EntityMapper-tagged editors before the retry.
                PopulateData(job);
                bribeLioUtility.PopulateObjectFromControl(job, this);
                stopRecursion = true;
                // Trace: the first call fails, sets the flag and retries; if the retry fails too,
                // it rethrows, and that exception leaves the outer catch and reaches the caller of
                // the handler.
                ScheduleJob();
            }
        }

        /// <summary>
        /// Replacing the DataSource drops the old group's types; JobTypeName is the text
        /// FindJobTypeFromValueList and the display use.
        /// </summary>
        private void populatedWFJobTypeComboBox(int workflowJobGroupId)
        {
            this.cbJobType.DataSource = _presenter.GetWorkflowJobTypes(workflowJobGroupId);
            cbJobType.DisplayMember = "JobTypeName";
        }

        private void populateJobLocationsComboBox(int workflowJobGroupId)
        {
            // The presenter supplies the locations for this group only; DisplayMember lets
            // FindString match JobLocationName.
            this.cbJobLocation.DataSource = _presenter.GetJobLocations(workflowJobGroupId);
            cbJobLocation.DisplayMember = "JobLocationName";
        }

        /// <summary>
        /// Keeps the status combo in step with the job when the entity reports a status change.
        /// </summary>
        private void job_PropertyChanged( object sender, object changedValue)
        {
            // Selects by the changed value's text, so that text must match a status name in the
            // list.
            this.cbStatus.SelectedIndex = cbStatus.FindString(changedValue.ToString());
        }
        #endregion

        #region RaiseJobProcessCollectionChanged

        /// <summary>
        /// Does nothing when no subscriber is attached; otherwise the panel is passed as the
        /// sender.
        /// </summary>
        protected virtual void RaiseJobProcessCollectionChanged(UltraEventArgs eventArgs)
        {
            if (JobProcessCollectionChanged != null)
            {
                JobProcessCollectionChanged(this, eventArgs );
            }
        }

        #endregion

        #region ShipmentDate events

        /// <summary>
        /// DateTime.MinValue until the first BeforeDropDown records the editor's value.
        /// </summary>
        private DateTime lastShipDate;

        private void ShipmentDate_AfterCloseUp(object sender, EventArgs e)
        {
            // Reschedules only when the picked date differs from the one captured in
            // BeforeDropDown; closing the calendar on the same date does nothing.
            if (((DateTime)ShipmentDate.Value).CompareTo(lastShipDate) != 0)
            {
                // Writes the tagged editors into the job, then takes the location straight from
                // the combo's list object when one is selected.
                bribeLioUtility.PopulateObjectFromControl(job, this);
                if (cbJobLocation.SelectedItem != null)
                {
                    job.JobLocation = cbJobLocation.SelectedItem.ListObject as JobLocation;
                }

                // The job still carries the old ship date so the presenter can compare it with the
                // newly picked one passed as the second argument.
                job.ShipDate = lastShipDate;
                // The job the presenter returns becomes current and is shown by the next line.
                job = _presenter.ChangeShipmentDate(job, (DateTime)ShipmentDate.Value);

                // Refills the panel from the moved job and notifies subscribers through
                // PopulateData.
                PopulateData(job);
            }
        }

        private void ShipmentDate_BeforeDropDown(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The cast requires the editor to hold a date; an empty editor throws here.
            lastShipDate = (DateTime)ShipmentDate.Value;
        }

        private void ShipmentDate_KeyDown(object sender, KeyEventArgs e)
        {
            // All keys are swallowed, so the ship date can only change through the drop-down,
            // which is the only path that reschedules.
            e.SuppressKeyPress = true;
        }
        #endregion //ShipmentDate events

        #region Dispose

        /// <summary>
        /// Disposes the presenter before the designer components and then the base control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // The panel owns its presenter, which is created for it through CreateNew, so it
                // disposes it here.
                if (_presenter != null)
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

        #endregion

        /// <summary>
        /// Every editor is read-only, cbJobLocation starts with one item whose text is a single
        /// space, BtnJobSubtype is hidden and disabled, and lblShowCreationDate shows placeholder
        /// text until PopulateData sets the date.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance4 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance5 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance6 = new Infragistics.Win.Appearance();
            Infragistics.Win.ValueListItem valueListItem1 = new Infragistics.Win.ValueListItem();
            Infragistics.Win.Appearance appearance7 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance8 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance9 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance10 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance11 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance12 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance14 = new Infragistics.Win.Appearance();
            this.lblJobName = new Infragistics.Win.Misc.UltraLabel();
            this.txtJobName = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblJobGroup = new Infragistics.Win.Misc.UltraLabel();
            this.cbJobGroup = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblJobType = new Infragistics.Win.Misc.UltraLabel();
            this.cbJobType = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblJobLocation = new Infragistics.Win.Misc.UltraLabel();
            this.cbJobLocation = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblOutfeedOpt = new Infragistics.Win.Misc.UltraLabel();
            this.cbOutfeedOpt = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblStatus = new Infragistics.Win.Misc.UltraLabel();
            this.cbStatus = new Infragistics.Win.UltraWinEditors.UltraComboEditor();
            this.lblJobNo = new Infragistics.Win.Misc.UltraLabel();
            this.txtJobNo = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.lblCreationDate = new Infragistics.Win.Misc.UltraLabel();
            this.lblShipmentDate = new Infragistics.Win.Misc.UltraLabel();
            this.lblNotes = new Infragistics.Win.Misc.UltraLabel();
            this.txtNotes = new Infragistics.Win.UltraWinEditors.UltraTextEditor();
            this.ShipmentDate = new Infragistics.Win.UltraWinEditors.UltraDateTimeEditor();
            this.BtnJobSubtype = new Infragistics.Win.Misc.UltraButton();
            this.lblShowCreationDate = new Infragistics.Win.Misc.UltraLabel();
            ((System.ComponentModel.ISupportInitialize)(this.txtJobName)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJobGroup)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJobType)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJobLocation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbOutfeedOpt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbStatus)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJobNo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNotes)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ShipmentDate)).BeginInit();
            this.SuspendLayout();
            // 
            // lblJobName
            // 
            appearance3.TextHAlignAsString = "Left";
            appearance3.TextVAlignAsString = "Middle";
            this.lblJobName.Appearance = appearance3;
            this.lblJobName.Location = new System.Drawing.Point(10, 22);
            this.lblJobName.Margin = new System.Windows.Forms.Padding(5);
            this.lblJobName.Name = "lblJobName";
            this.lblJobName.Size = new System.Drawing.Size(65, 23);
            this.lblJobName.TabIndex = 0;
            this.lblJobName.Text = "Job Name";
            // 
            // txtJobName
            // 
            this.txtJobName.Location = new System.Drawing.Point(83, 22);
            this.txtJobName.Name = "txtJobName";
            this.txtJobName.ReadOnly = true;
            this.txtJobName.Size = new System.Drawing.Size(398, 21);
            this.txtJobName.TabIndex = 1;
            // 
            // lblJobGroup
            // 
            appearance4.TextHAlignAsString = "Left";
            appearance4.TextVAlignAsString = "Middle";
            this.lblJobGroup.Appearance = appearance4;
            this.lblJobGroup.Location = new System.Drawing.Point(10, 53);
            this.lblJobGroup.Margin = new System.Windows.Forms.Padding(5);
            this.lblJobGroup.Name = "lblJobGroup";
            this.lblJobGroup.Size = new System.Drawing.Size(72, 23);
            this.lblJobGroup.TabIndex = 2;
            this.lblJobGroup.Text = "Job Group";
            // 
            // cbJobGroup
            // 
            this.cbJobGroup.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbJobGroup.Location = new System.Drawing.Point(83, 52);
            this.cbJobGroup.Margin = new System.Windows.Forms.Padding(7);
            this.cbJobGroup.Name = "cbJobGroup";
            this.cbJobGroup.ReadOnly = true;
            this.cbJobGroup.Size = new System.Drawing.Size(144, 21);
            this.cbJobGroup.TabIndex = 2;
            this.cbJobGroup.AfterCloseUp += new System.EventHandler(this.cbJobGroup_AfterCloseUp);
            this.cbJobGroup.BeforeDropDown += new System.ComponentModel.CancelEventHandler(this.cbJobGroup_BeforeDropDown);
            // 
            // lblJobType
            // 
            appearance5.TextHAlignAsString = "Left";
            appearance5.TextVAlignAsString = "Middle";
            this.lblJobType.Appearance = appearance5;
            this.lblJobType.Location = new System.Drawing.Point(10, 84);
            this.lblJobType.Margin = new System.Windows.Forms.Padding(5);
            this.lblJobType.Name = "lblJobType";
            this.lblJobType.Size = new System.Drawing.Size(72, 23);
            this.lblJobType.TabIndex = 2;
            this.lblJobType.Text = "Job Type";
            // 
            // cbJobType
            // 
            this.cbJobType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbJobType.Location = new System.Drawing.Point(83, 83);
            this.cbJobType.Margin = new System.Windows.Forms.Padding(7);
            this.cbJobType.Name = "cbJobType";
            this.cbJobType.ReadOnly = true;
            this.cbJobType.Size = new System.Drawing.Size(144, 21);
            this.cbJobType.TabIndex = 4;
            this.cbJobType.AfterCloseUp += new System.EventHandler(this.cbJobType_AfterCloseUp);
            this.cbJobType.BeforeDropDown += new System.ComponentModel.CancelEventHandler(this.cbJobType_BeforeDropDown);
            // 
            // lblJobLocation
            // 
            appearance6.TextHAlignAsString = "Left";
            appearance6.TextVAlignAsString = "Middle";
            this.lblJobLocation.Appearance = appearance6;
            this.lblJobLocation.Location = new System.Drawing.Point(10, 113);
            this.lblJobLocation.Margin = new System.Windows.Forms.Padding(5);
            this.lblJobLocation.Name = "lblJobLocation";
            this.lblJobLocation.Size = new System.Drawing.Size(72, 23);
            this.lblJobLocation.TabIndex = 2;
            this.lblJobLocation.Text = "Job Location";
            // 
            // cbJobLocation
            // 
            this.cbJobLocation.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            valueListItem1.DataValue = "ValueListItem0";
            valueListItem1.DisplayText = " ";
            this.cbJobLocation.Items.AddRange(new Infragistics.Win.ValueListItem[] {
            valueListItem1});
            this.cbJobLocation.Location = new System.Drawing.Point(83, 114);
            this.cbJobLocation.Margin = new System.Windows.Forms.Padding(7);
            this.cbJobLocation.Name = "cbJobLocation";
            this.cbJobLocation.ReadOnly = true;
            this.cbJobLocation.Size = new System.Drawing.Size(144, 21);
            this.cbJobLocation.TabIndex = 7;
            // 
            // lblOutfeedOpt
            // 
            appearance7.TextHAlignAsString = "Left";
            appearance7.TextVAlignAsString = "Middle";
            this.lblOutfeedOpt.Appearance = appearance7;
            this.lblOutfeedOpt.Location = new System.Drawing.Point(10, 144);
            this.lblOutfeedOpt.Margin = new System.Windows.Forms.Padding(5);
            this.lblOutfeedOpt.Name = "lblOutfeedOpt";
            this.lblOutfeedOpt.Size = new System.Drawing.Size(72, 23);
            this.lblOutfeedOpt.TabIndex = 2;
            this.lblOutfeedOpt.Text = "Outfeed Opt.";
            // 
            // cbOutfeedOpt
            // 
            this.cbOutfeedOpt.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbOutfeedOpt.Location = new System.Drawing.Point(83, 145);
            this.cbOutfeedOpt.Margin = new System.Windows.Forms.Padding(7);
            this.cbOutfeedOpt.Name = "cbOutfeedOpt";
            this.cbOutfeedOpt.ReadOnly = true;
            this.cbOutfeedOpt.Size = new System.Drawing.Size(144, 21);
            this.cbOutfeedOpt.TabIndex = 8;
            // 
            // lblStatus
            // 
            appearance8.TextHAlignAsString = "Left";
            appearance8.TextVAlignAsString = "Middle";
            this.lblStatus.Appearance = appearance8;
            this.lblStatus.Location = new System.Drawing.Point(289, 51);
            this.lblStatus.Margin = new System.Windows.Forms.Padding(5);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(39, 23);
            this.lblStatus.TabIndex = 2;
            this.lblStatus.Text = "Status";
            // 
            // cbStatus
            // 
            this.cbStatus.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList;
            this.cbStatus.Location = new System.Drawing.Point(337, 52);
            this.cbStatus.Margin = new System.Windows.Forms.Padding(7);
            this.cbStatus.Name = "cbStatus";
            this.cbStatus.ReadOnly = true;
            this.cbStatus.Size = new System.Drawing.Size(144, 21);
            this.cbStatus.TabIndex = 3;
            // 
            // lblJobNo
            // 
            appearance9.TextHAlignAsString = "Left";
            appearance9.TextVAlignAsString = "Middle";
            this.lblJobNo.Appearance = appearance9;
            this.lblJobNo.Location = new System.Drawing.Point(289, 82);
            this.lblJobNo.Margin = new System.Windows.Forms.Padding(5);
            this.lblJobNo.Name = "lblJobNo";
            this.lblJobNo.Size = new System.Drawing.Size(65, 23);
            this.lblJobNo.TabIndex = 0;
            this.lblJobNo.Text = "Job No.";
            // 
            // txtJobNo
            // 
            this.txtJobNo.Location = new System.Drawing.Point(337, 83);
            this.txtJobNo.Margin = new System.Windows.Forms.Padding(7);
            this.txtJobNo.Name = "txtJobNo";
            this.txtJobNo.ReadOnly = true;
            this.txtJobNo.Size = new System.Drawing.Size(144, 21);
            this.txtJobNo.TabIndex = 5;
            // 
            // lblCreationDate
            // 
            appearance10.TextHAlignAsString = "Left";
            appearance10.TextVAlignAsString = "Middle";
            this.lblCreationDate.Appearance = appearance10;
            this.lblCreationDate.Location = new System.Drawing.Point(513, 52);
            this.lblCreationDate.Margin = new System.Windows.Forms.Padding(5);
            this.lblCreationDate.Name = "lblCreationDate";
            this.lblCreationDate.Size = new System.Drawing.Size(74, 23);
            this.lblCreationDate.TabIndex = 2;
            this.lblCreationDate.Text = "Creation Date";
            // 
            // lblShipmentDate
            // 
            appearance11.TextHAlignAsString = "Left";
            appearance11.TextVAlignAsString = "Middle";
            this.lblShipmentDate.Appearance = appearance11;
            this.lblShipmentDate.Location = new System.Drawing.Point(513, 83);
            this.lblShipmentDate.Margin = new System.Windows.Forms.Padding(5);
            this.lblShipmentDate.Name = "lblShipmentDate";
            this.lblShipmentDate.Size = new System.Drawing.Size(86, 23);
            this.lblShipmentDate.TabIndex = 2;
            this.lblShipmentDate.Text = "Shipment Date";
            // 
            // lblNotes
            // 
            appearance12.TextHAlignAsString = "Left";
            appearance12.TextVAlignAsString = "Middle";
            this.lblNotes.Appearance = appearance12;
            this.lblNotes.Location = new System.Drawing.Point(289, 112);
            this.lblNotes.Margin = new System.Windows.Forms.Padding(5);
            this.lblNotes.Name = "lblNotes";
            this.lblNotes.Size = new System.Drawing.Size(65, 23);
            this.lblNotes.TabIndex = 0;
            this.lblNotes.Text = "Notes";
            // 
            // txtNotes
            // 
            this.txtNotes.Location = new System.Drawing.Point(337, 114);
            this.txtNotes.Margin = new System.Windows.Forms.Padding(7);
            this.txtNotes.Multiline = true;
            this.txtNotes.Name = "txtNotes";
            this.txtNotes.ReadOnly = true;
            this.txtNotes.Size = new System.Drawing.Size(387, 52);
            this.txtNotes.TabIndex = 9;
            // 
            // ShipmentDate
            // 
            this.ShipmentDate.Location = new System.Drawing.Point(595, 83);
            this.ShipmentDate.Name = "ShipmentDate";
            this.ShipmentDate.ReadOnly = true;
            this.ShipmentDate.Size = new System.Drawing.Size(129, 21);
            this.ShipmentDate.TabIndex = 6;
            this.ShipmentDate.AfterCloseUp += new System.EventHandler(this.ShipmentDate_AfterCloseUp);
            this.ShipmentDate.KeyDown += new System.Windows.Forms.KeyEventHandler(this.ShipmentDate_KeyDown);
            this.ShipmentDate.BeforeDropDown += new System.ComponentModel.CancelEventHandler(this.ShipmentDate_BeforeDropDown);
            // 
            // BtnJobSubtype
            // 
            this.BtnJobSubtype.Enabled = false;
            this.BtnJobSubtype.Location = new System.Drawing.Point(238, 83);
            this.BtnJobSubtype.Name = "BtnJobSubtype";
            this.BtnJobSubtype.Size = new System.Drawing.Size(26, 24);
            this.BtnJobSubtype.TabIndex = 5;
            this.BtnJobSubtype.Text = "...";
            this.BtnJobSubtype.Visible = false;
            // 
            // lblShowCreationDate
            // 
            appearance14.TextHAlignAsString = "Left";
            appearance14.TextVAlignAsString = "Middle";
            this.lblShowCreationDate.Appearance = appearance14;
            this.lblShowCreationDate.Location = new System.Drawing.Point(595, 52);
            this.lblShowCreationDate.Name = "lblShowCreationDate";
            this.lblShowCreationDate.Size = new System.Drawing.Size(100, 23);
            this.lblShowCreationDate.TabIndex = 6;
            this.lblShowCreationDate.Text = "m/d/yy";
            // 
            // JobProperties
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.Transparent;
            this.Controls.Add(this.lblShowCreationDate);
            this.Controls.Add(this.BtnJobSubtype);
            this.Controls.Add(this.ShipmentDate);
            this.Controls.Add(this.cbOutfeedOpt);
            this.Controls.Add(this.cbJobLocation);
            this.Controls.Add(this.cbJobType);
            this.Controls.Add(this.cbStatus);
            this.Controls.Add(this.cbJobGroup);
            this.Controls.Add(this.lblOutfeedOpt);
            this.Controls.Add(this.lblJobLocation);
            this.Controls.Add(this.lblShipmentDate);
            this.Controls.Add(this.lblCreationDate);
            this.Controls.Add(this.lblJobType);
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.lblJobGroup);
            this.Controls.Add(this.txtNotes);
            this.Controls.Add(this.txtJobNo);
            this.Controls.Add(this.lblNotes);
            this.Controls.Add(this.txtJobName);
            this.Controls.Add(this.lblJobNo);
            this.Controls.Add(this.lblJobName);
            this.Name = "JobProperties";
            this.Padding = new System.Windows.Forms.Padding(15);
            this.Size = new System.Drawing.Size(724, 170);
            ((System.ComponentModel.ISupportInitialize)(this.txtJobName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJobGroup)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJobType)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbJobLocation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbOutfeedOpt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.cbStatus)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtJobNo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.txtNotes)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ShipmentDate)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        /// <summary>
        /// Designer container that Dispose releases along with the presenter.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private Infragistics.Win.Misc.UltraLabel lblJobName;
        /// <summary>
        /// Each EntityMapper attribute names the Job property an editor stands for; labels such as
        /// the creation-date label carry none.
        /// </summary>
        [EntityMapper("JobName")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtJobName;
        private Infragistics.Win.Misc.UltraLabel lblJobGroup;
        [EntityMapper("JobGroup")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbJobGroup;
        private Infragistics.Win.Misc.UltraLabel lblJobType;
        [EntityMapper("WorkflowJobType")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbJobType;
        private Infragistics.Win.Misc.UltraLabel lblJobLocation;
        [EntityMapper("JobLocation")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbJobLocation;
        private Infragistics.Win.Misc.UltraLabel lblOutfeedOpt;
        [EntityMapper("OutfeedOptimization")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbOutfeedOpt;
        private Infragistics.Win.Misc.UltraLabel lblStatus;
        [EntityMapper("Status")]
        private Infragistics.Win.UltraWinEditors.UltraComboEditor cbStatus;
        private Infragistics.Win.Misc.UltraLabel lblJobNo;
        [EntityMapper("JobNumber")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtJobNo;
        private Infragistics.Win.Misc.UltraLabel lblCreationDate;
        private Infragistics.Win.Misc.UltraLabel lblShipmentDate;
        private Infragistics.Win.Misc.UltraLabel lblNotes;
        [EntityMapper("Notes")]
        private Infragistics.Win.UltraWinEditors.UltraTextEditor txtNotes;
        [EntityMapper("ShipDate")]
        private Infragistics.Win.UltraWinEditors.UltraDateTimeEditor ShipmentDate;
        private Infragistics.Win.Misc.UltraButton BtnJobSubtype;
        /// <summary>
        /// Holds the creation date as short-date text that PopulateDataFromControl parses back into
        /// the job.
        /// </summary>
        private Infragistics.Win.Misc.UltraLabel lblShowCreationDate;
    }
}
