/*
 * Windows Forms smart part that lists inventory reports and leaves the loading to a presenter. The
 * presenter is injected through the write-only property, which also sets the presenter's View to
 * this control. On load it calls OnViewReady and then LoadReportList; a ReportTabChanged broker
 * event reloads the list only while the control is visible.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

using JalriTo;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;

namespace MimeRia.Modules.Reports
{
	[SmartPart]
	public class InventoryReportsSelector : MimeRia.Modules.Reports.ReportsSelectorBase
	{
		#region Member Variables

		private InventoryReportsSelectorPresenter	_presenter;
		private System.ComponentModel.IContainer	components;

		#endregion Member Variables

		#region Constructors

		public InventoryReportsSelector()
		{
			InitializeComponent();
		}

		#endregion Constructors

		#region Properties

		[CreateNew]
		public InventoryReportsSelectorPresenter Presenter
		{
			set
			{
				_presenter = value;
				// OnLoad and ResetReportList use _presenter without a null check, so this setter
				// must run first.
				_presenter.View = this;
			}
		}

		#endregion Properties

		#region Events

		[EventSubscription("topic://bribeLioEventBroker/ReportTabChanged")]
		public void ResetReportList(object sender, System.EventArgs e)
		{
			// Only a visible selector reloads on a tab change.
			if(this.Visible)
				_presenter.LoadReportList();
		}

		#endregion Events

		#region Methods

		protected override void OnLoad(System.EventArgs e)
		{
			_presenter.OnViewReady();
			_presenter.LoadReportList();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			// Designer components are released only on explicit disposal, before the base class
			// cleans up.
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		private void InitializeComponent()
		{
			this.SuspendLayout();
			// 
			// InventoryHiddenSelector
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Name = "InventoryHiddenSelector";
			this.Size = new System.Drawing.Size(0, 0);
			this.ResumeLayout(false);
		}
		#endregion

		#endregion Methods

	}
}
