/*
 * Holds one process record for other code to fill and read: a template id (stored in pwaId), a job
 * process id, start and end dates, and a status id, each exposed as a plain get/set property.
 */
using System;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// Summary description for ProcessEntity.
	/// </summary>
    public class ProcessEntity
	{
		int pwaId;
		DateTime startDate;
		DateTime endDate;
		int statusId;
		int jobProcessId;

		public int TemplateId
		{
			get{return pwaId;}
			set{pwaId = value;}
		}

		public int JobProcessId
		{
			get{return jobProcessId;}
			set{jobProcessId = value;}
		}

		public DateTime StartDate
		{
			get{return startDate;}
			set{startDate = value;}
		}

		public DateTime EndDate
		{
			get{return endDate;}
			set{endDate = value;}
		}

		public int StatusId
		{
			get{return statusId;}
			set{statusId = value;}
		}

		public ProcessEntity()
		{

		}
	}
}
