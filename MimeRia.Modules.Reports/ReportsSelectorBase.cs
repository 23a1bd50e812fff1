using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using MimeRia.Infrastructure.Library.UI;
using Infragistics.Win.UltraWinEditors;

namespace MimeRia.Modules.Reports
{
	/// <summary>
	/// Summary description for ReportsSelectorBase.
	/// </summary>
	public class ReportsSelectorBase : bribeLioUserControlBase, IReportsSelector
	{
		private System.ComponentModel.IContainer components = null;
	
		/// <summary>
		/// reports selector base constructor
		/// </summary>
		public ReportsSelectorBase()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}
    
		#region methods
		/// <summary>
		/// set bounds of date range filter
		/// </summary>
		/// <param name="dtpDateFrom"></param>
		/// <param name="dtpDateTo"></param>
		protected void SetDateParameters(ref UltraDateTimeEditor dtpDateFrom, ref UltraDateTimeEditor dtpDateTo)
		{
			// From is capped at To's value and To is floored at From's, so the range cannot
			// invert. Both Value properties must hold a DateTime, because a null value throws on
			// the cast.
			dtpDateFrom.MaxDate = (DateTime)dtpDateTo.Value;
			dtpDateTo.MinDate = (DateTime)dtpDateFrom.Value;
			// This moves forward to the current time on every call, so To can never be set later
			// than now.
			dtpDateTo.MaxDate = DateTime.Now;
		}
		#endregion

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
    
		#region component designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		}
		#endregion

	}
}
