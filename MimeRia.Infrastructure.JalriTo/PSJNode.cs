/*
 * Holds one node's display and production data as plain get/set properties, plus an untyped
 * Children list that callers fill. No property validates, converts or derives anything: each reads
 * or writes only its own field, and times, sizes and several identifiers are kept as strings
 * exactly as assigned.
 */
using System;
using System.Collections;

namespace MimeRia.Infrastructure.JalriTo
{
	/// <summary>
	/// The declaration holds because every public member uses only CLS types such as string, int,
	/// decimal, bool and ArrayList.
	/// </summary>
	[CLSCompliant(true)]
    public class PSJNode 
	{
        /// <summary>
        /// Sets nothing, so a new node has null strings, zero numbers, false flags and a null
        /// Children list until callers assign them.
        /// </summary>
        public PSJNode() 
		{
		}
		
		private string _uID;
		private string _nodeText;
		private int _imageIndex;
		private string _jobId;
		private string _cutOrder;
		/// <summary>
		/// Not created by the constructor; code that adds children must assign a list first, or
		/// Children.Add throws a NullReferenceException.
		/// </summary>
		private ArrayList _children;
		private int _quantity;
		/// <summary>
		/// The only field without the underscore prefix; it backs DecimalLength, and nothing keeps
		/// it in step with the text in LengthDescription.
		/// </summary>
		private decimal decimalLength;
		private string _panelNumber;
		private string _bundleNumber;
		/// <summary>
		/// Completion and delivery times are strings, so no date format is checked or parsed here.
		/// </summary>
		private string _completionDateTime;
		private int _projectId;
		private int _siteId;
		private string _productId;
		private string _plotLabel;
		/// <summary>
		/// ParentId is numeric while Uid and ChildId are text; the class does not relate them, and
		/// any conversion is left to callers.
		/// </summary>
		private int _parentId;
		private string _childId;
		private string _fullName;
		private string _productDesc;
		private string _lengthDesc;
		private string _uom;
		private bool _isCuttable;
		private bool _isBlocking;
		private string _state;
		private string _archiCADID;
		private string _productSeries;
		private string _productWidth;
		private string _status;
		private string _outfeedOptim;
		private string _altJobNo;
		private string _planLevel;
		private string _deliveryDateTime;

		/// <summary>
		/// Spelled Uid while its field is _uID; code that looks up properties by name must use the
		/// property spelling.
		/// </summary>
		public string Uid
		{
			get
			{
				return this._uID;
			}
			set
			{
				this._uID = value;
			}
		}

		public string PlanLevel
		{
			get
			{
				return this._planLevel;
			}
			set
			{
				this._planLevel = value;
			}
		}

		public string AltJobNo
		{
			get
			{
				return this._altJobNo;
			}
			set
			{
				this._altJobNo = value;
			}
		}

		/// <summary>
		/// The property name differs from its field _outfeedOptim, so both names need changing
		/// together when renaming.
		/// </summary>
		public string OutfeedOptimization
		{
			get
			{
				return this._outfeedOptim;
			}
			set
			{
				this._outfeedOptim = value;
			}
		}

		public string ProductSeries
		{
			get
			{
				return this._productSeries;
			}
			set
			{
				this._productSeries = value;
			}
		}
		
		public string ProductWidth
		{
			get
			{
				return this._productWidth;
			}
			set
			{
				this._productWidth = value;
			}
		}

		public string State
		{
			get
			{
				return this._state;
			}
			set
			{
				this._state = value;
			}
		}

		public string Status
		{
			get
			{
				return this._status;
			}
			set
			{
				this._status = value;
			}
		}

		public string ArchiCADID 
		{
			get
			{
				return this._archiCADID;
			}
			set
			{
				this._archiCADID = value;
			}
		}

		public string ProductDescription
		{
			get
			{
				return this._productDesc;
			}
			set
			{
				this._productDesc = value;
			}
		}

		public string UOM
		{
			get
			{
				return this._uom;
			}
			set
			{
				this._uom = value;
			}
		}

		public string LengthDescription
		{
			get
			{
				return this._lengthDesc;
			}
			set
			{
				this._lengthDesc = value;
			}
		}


		public bool IsCuttable
		{
			get
			{
				return this._isCuttable;
			}
			set
			{
				this._isCuttable = value;
			}
		}

		public bool IsBlocking
		{
			get
			{
				return this._isBlocking;
			}
			set
			{
				this._isBlocking = value;
			}
		}
		
		public string ChildId
		{
			get
			{
				return this._childId;
			}
			set
			{
				this._childId = value;
			}
		}
		
		public string DeliveryDateTime
		{
			get
			{
				return this._deliveryDateTime;
			}
			set
			{
				this._deliveryDateTime = value;
			}
		}

		public int Quantity
		{
			get
			{
				return this._quantity;
			}
			set
			{
				this._quantity = value;
			}
		}

		public string ProductId
		{
			get
			{
				return this._productId;
			}
			set
			{
				this._productId = value;
			}
		}

		public string PlotLabel
		{
			get
			{
				return this._plotLabel;
			}
			set
			{
				this._plotLabel = value;
			}
		}

		public string FullName
		{
			get
			{
				return this._fullName;
			}
			set
			{
				this._fullName = value;
			}
		}

		public int SiteId
		{
			get
			{
				return this._siteId;
			}
			set
			{
				this._siteId = value;
			}
		}
		
		public int ProjectId
		{
			get
			{
				return this._projectId;
			}
			set
			{
				this._projectId = value;
			}
		}

		public decimal DecimalLength
		{
			get
			{
				return this.decimalLength;
			}
			set
			{
				this.decimalLength = value;
			}
		}

		public string CompletionDateTime
		{
			get
			{
				return this._completionDateTime;
			}
			set
			{
				this._completionDateTime = value;
			}
		}

		public string PanelNumber
		{
			get
			{
				return this._panelNumber;
			}
			set
			{
				this._panelNumber = value;
			}
		}

		public string BundleNumber
		{
			get
			{
				return this._bundleNumber;
			}
			set
			{
				this._bundleNumber = value;
			}
		}

		/// <summary>
		/// Spelled Nodetext with a lowercase t, unlike its field _nodeText; code that binds by
		/// property name must use this exact spelling.
		/// </summary>
		public string Nodetext
		{
			get
			{
				return this._nodeText;
			}
			set
			{
				this._nodeText = value;
			}
		}

		/// <summary>
		/// Spelled Imageindex with a lowercase i, unlike its field _imageIndex, with the same care
		/// needed when binding by name.
		/// </summary>
		public int Imageindex
		{
			get
			{
				return this._imageIndex;
			}
			set
			{
				this._imageIndex = value;
			}
		}

		public int ParentId
		{
			get
			{
				return this._parentId;
			}
			set
			{
				this._parentId = value;
			}
		}

		public string JobId
		{
			get
			{
				return this._jobId;
			}
			set
			{
				this._jobId = value;
			}
		}

		public string CutOrder
		{
			get
			{
				return this._cutOrder;
			}
			set
			{
				this._cutOrder = value;
			}
		}

		/// <summary>
		/// Returns the stored list itself rather than a copy, so changes made through the returned
		/// list change this node.
		/// </summary>
		public ArrayList Children
		{
			get
			{
				return this._children;
			}
			set
			{
				this._children = value;
			}
		}		
	}
}
