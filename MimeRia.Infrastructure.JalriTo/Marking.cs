/*
 * Reads XML mark elements into the fields of a MarkOperation object, in the same way the cutting
 * operations are read. MarkOperationMgr.CreateMarkingOperation maps the element's local name to a
 * subclass and gives it the node and a two-letter mark-type code. The caller assigns MarkOperation
 * and then calls Populate. Populate copies label text as it is and parses lengths as
 * invariant-culture decimals. Unknown element names throw ApplicationException.
 */
using System;
using System.Globalization;
using System.Xml;
using OrmLib;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.JalriTo
{
	#region Abstract class: AbstractMarkingOperation
	/// <summary>
	/// Holds the XML node to read, the target MarkOperation, and the type code set by the factory.
	/// It also provides the justification lookup shared by the subclasses.
	/// </summary>
	internal class AbstractMarkingOperation
	{
		#region Member Variables
		protected MarkOperation		markOperation;
		protected System.Xml.XmlNode	xmlNode;
		protected string				markType;
		#endregion
		#region Public Access
		public string MarkType
		{
			get { return markType; }
			set { markType = value; }
		}
		public MarkOperation MarkOperation
		{
			get { return markOperation; }
			set { markOperation = value; }
		}
		public System.Xml.XmlNode XmlNode
		{
			get { return xmlNode; }
			set { xmlNode = value; }
		}
		#endregion
		#region Method: Populate
		/// <summary>
		/// MarkOperation must be set before Populate runs. This base check is reached only from
		/// subclasses that call base.Populate.
		/// </summary>
		internal virtual void Populate()
		{
			if (markOperation == null)
			{
				throw new ApplicationException("MarkOperation is not initialized.");
			}
		}
		#endregion
		#region Method: GetJustificaiton
		/// <summary>
		/// Return the justification based on the string of xml.
		/// </summary>
		/// <param name="type">
		/// String used in xml, possible values are left, right, centered.
		/// </param>
		protected static int GetJustificaiton(string type)
		{
			// The comparison is exact: "Left" or "center" match nothing and fall through to -1.
			// For example, "right" maps to 10.
			if (type == "left")
			{
				return 0;
			} 
			else if (type == "right")
			{
				return 10;
			}
			else if (type == "centered")
			{
				return 20;
			}
			// Any text other than the three listed words returns -1, and the caller stores that in
			// Justification unchanged.
			return -1; // Error here!
		}
		#endregion
	}
	#endregion
	#region Mark accessory label operation
	internal class AccessoryLabelMarkingOperation : AbstractMarkingOperation
	{
		#region Method: Populate
		internal override void Populate()
		{
			base.Populate();
			// Label text is copied as it is, with no parsing, so an empty element gives an empty
			// label.
			this.MarkOperation.Label = xmlNode["textForLabel"].InnerText;
			this.MarkOperation.X1 = decimal.Parse(xmlNode["lengthToMark"].InnerText, CultureInfo.InvariantCulture);
		}
		#endregion
	}
	#endregion	
	#region Double marking operation
	internal class DoubleMarkingOperation : AbstractMarkingOperation
	{
		#region Method: Populate
		/// <summary>
		/// Reads two positions, X1 and X2, where the other mark types read only X1.
		/// </summary>
		internal override void Populate()
		{
			this.MarkOperation.X1 = decimal.Parse(xmlNode["lengthToMark1"].InnerText, CultureInfo.InvariantCulture);
			this.MarkOperation.X2 = decimal.Parse(xmlNode["lengthToMark2"].InnerText, CultureInfo.InvariantCulture);			
		}
		#endregion
	}
	#endregion
	#region Hole Label Operation
	internal class HoleLabelMarkingOperation : AbstractMarkingOperation
	{
		#region Method: Populate
		internal override void Populate()
		{
			this.MarkOperation.Label = xmlNode["textForLabel"].InnerText;
			this.MarkOperation.X1 = decimal.Parse(xmlNode["lengthToMark"].InnerText, CultureInfo.InvariantCulture);		
		}
		#endregion
	}
	#endregion
	#region Intersect Label Operation
	internal class IntersectLabelMarkingOperation : AbstractMarkingOperation
	{
		#region Method: Populate
		internal override void Populate()
		{
			this.MarkOperation.Label = xmlNode["textForLabel"].InnerText;
			this.MarkOperation.X1 = decimal.Parse(xmlNode["lengthToMark"].InnerText, CultureInfo.InvariantCulture);			
			// Of all the mark types, only this one reads a justification child element, so the
			// other types leave Justification unchanged.
			this.MarkOperation.Justification = GetJustificaiton(xmlNode["justification"].InnerText);
		}
		#endregion
	}
	#endregion
	#region Single Mark Operation
	internal class SingleMarkingOperation : AbstractMarkingOperation
	{
		#region Method: Populate
		internal override void Populate()
		{
			this.MarkOperation.X1 = decimal.Parse(xmlNode["lengthToMark"].InnerText, CultureInfo.InvariantCulture);			
		}
		#endregion
	}
	#endregion
	#region MarkOperationMgr methods
	internal class MarkOperationMgr
	{
		#region Method: CreateMarkingOperation
		/// <summary>
		/// Creates and tags the operation object only. The caller still has to assign MarkOperation
		/// and call Populate.
		/// </summary>
		public static AbstractMarkingOperation CreateMarkingOperation(System.Xml.XmlNode node)
		{
			string nodeName = node.LocalName;
			AbstractMarkingOperation abstractMarkingOperation = null;
			#region Accessory Label Operation
			if (nodeName == "accessoryLabel")
			{
				abstractMarkingOperation = new AccessoryLabelMarkingOperation();
				abstractMarkingOperation.XmlNode = node;
				abstractMarkingOperation.MarkType = "AL";
				return abstractMarkingOperation;
			}
			#endregion
			#region Double Mark Operation
			else if (nodeName == "doubleMark")
			{
				abstractMarkingOperation = new DoubleMarkingOperation();
				abstractMarkingOperation.XmlNode = node;
				abstractMarkingOperation.MarkType = "DM";
				return abstractMarkingOperation;
			}
			#endregion
			#region Hole Label Operation
			else if (nodeName == "holeLabel")
			{
				abstractMarkingOperation = new HoleLabelMarkingOperation();
				abstractMarkingOperation.XmlNode = node;
				abstractMarkingOperation.MarkType = "HL";
				return abstractMarkingOperation;
			}
			#endregion
			#region Intersecting Label Operation
			else if (nodeName == "intersectLabel")
			{
				abstractMarkingOperation = new IntersectLabelMarkingOperation();
				abstractMarkingOperation.XmlNode = node;
				abstractMarkingOperation.MarkType = "IL";
				return abstractMarkingOperation;
			}
			#endregion
			#region Single Mark Operation
			// This test starts a new if instead of continuing the else-if chain. Because every
			// earlier branch returns, the result is the same.
			if (nodeName == "singleMark")
			{
				abstractMarkingOperation = new SingleMarkingOperation();
				abstractMarkingOperation.XmlNode = node;
				abstractMarkingOperation.MarkType = "SM";
				return abstractMarkingOperation;
			}
			#endregion
			// Reached only when no name matched, so the variable is null and the exception always
			// fires here.
			if (abstractMarkingOperation == null)
			{
				throw new ApplicationException("Illegal mark type found for " + nodeName);
			}
			return abstractMarkingOperation;
		}
		#endregion
	}
	#endregion
}
