/*
 * Holds one job record: its uid, parent and child IDs, its own and its parent's version, a
 * description and a node path. Instances come only from GetInstance, because the constructor is
 * private. The properties store values without checks.
 */
using System;

namespace MimeRia.Infrastructure.JalriTo
{
	public class JobData
	{
		private int uid;
		private int parentID;
		private int childID;
		private int version;
		private int parentVesrion;
		private string description;
		private string nodePath;
 
		private JobData()
		{
		}

		/// <summary>
		/// Each call returns a new object whose ints are 0 and whose strings are null until they
		/// are set.
		/// </summary>
		public static JobData GetInstance()
		{
			return new JobData();
		}

		public int Uid
		{
            get{ return uid;}
            set{ uid=value;} 
		}

		public int ParentID
		{
            get{ return parentID;}
            set{ parentID=value;} 
		}

		public int ChildID
		{
            get{ return childID;}
            set{ childID=value;} 
		}

		public int Version
		{
            get{ return version;}
            set{ version=value;} 
		}

		public int ParentVesrion
		{
            get{ return parentVesrion;}
            set{ parentVesrion=value;} 
		}
 
		public string Description
		{
            get{ return description;}
            set{ description=value;} 
		}

		public string NodePath
		{
            get{ return nodePath;}
            set{ nodePath=value;} 
		}
	}
}
