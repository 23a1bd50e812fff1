/*
 * Grid control that lists JobProcess records from a binding source which the designer layout binds
 * to. The presenter is injected through a write-only property that links it back to this view. As
 * each row initializes, its process and status names are copied into unbound display columns.
 * Disposing the control also disposes the presenter.
 */
using System;
using System.Windows.Forms;
using System.Diagnostics;



using Microsoft.Practices.ObjectBuilder;
using Microsoft.Practices.CompositeUI.SmartParts;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;


using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.Misc;

namespace MimeRia.Modules.Jobs
{
    [SmartPart]
    public partial class scheduleGridView : bribeLioUserControlBase, IscheduleGridView
    {
        private scheduleGridViewPresenter _presenter;
        public scheduleGridView()
        {
            InitializeComponent();
        }

        [CreateNew]
        public scheduleGridViewPresenter Presenter
        {
            // The presenter only gets its View once injection runs, so it cannot reach the view
            // before then.
            set
            {
                _presenter = value;
                _presenter.View = this;
            }
        }

        /// <summary>
        /// Callers fill the grid by setting this source's DataSource.
        /// </summary>
        public System.Windows.Forms.BindingSource JobProcessCollectionBindingSource
        {
            get { return jobProcessCollectionBindingSource; }
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
        }

        private void GrdScheduleDetails_InitializeRow(object sender, InitializeRowEventArgs e)
        {
            // Only rows that have cells are filled.
            if (e.Row.Cells.Count > 0)
            {
                // The bound Process and ProcessStatus columns are hidden, so these unbound columns
                // show their names instead.
                e.Row.Cells["unboundProcessName"].Value = (((JobProcess)e.Row.ListObject).Process.ProcessName);
                e.Row.Cells["unboundProcessStatusName"].Value = (((JobProcess)e.Row.ListObject).ProcessStatus.ProcessStatusName);

            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_presenter != null) _presenter.Dispose();

                if (components != null)
                {
                    components.Dispose();
                }
            }

            base.Dispose(disposing);
        }
    }
}
