/*
 * Reads XML cut elements into the fields of a CutOperation object.
 * CutOperationMgr.CreateCuttingOperation picks a subclass from the element's local name and gives
 * it the node and a short cut-type code. The caller must then assign CutOperation and call
 * Populate. Populate reads named child elements and parses their text as decimals into the
 * operation's fields. An element name that matches no known cut type throws ApplicationException.
 */
using System;
using System.Globalization;
using System.Xml;
using OrmLib;
using MimeRia.Infrastructure.JalriTo;

namespace MimeRia.Infrastructure.JalriTo
{
	#region Abstract class: AbstractCuttingOperation
	/// <summary>
	/// Holds the three values that Populate needs: the XML node to read, the target CutOperation,
	/// and the type code set by the factory.
	/// </summary>
	internal class AbstractCuttingOperation
	{
		#region Member Variables
		protected CutOperation		cutOperation;
		protected System.Xml.XmlNode	xmlNode;
		/// <summary>
		/// Short code chosen by CutOperationMgr, one of RND, LE, RE, OVAL or RECT, so callers can
		/// tell the cut kind apart without a type check.
		/// </summary>
		protected string		cutType;
		#endregion
		#region Public Access
		public string CutType
		{
			get { return cutType; }
			set { cutType = value; }
		}
		public CutOperation CutOperation
		{
			get { return cutOperation; }
			set { cutOperation = value; }
		}
		public System.Xml.XmlNode XmlNode
		{
			get { return xmlNode; }
			set { xmlNode = value; }
		}
		#endregion
		#region Method: Populate
		/// <summary>
		/// Subclasses write into cutOperation, so it has to be assigned before any Populate call.
		/// The base version only checks that precondition.
		/// </summary>
		internal virtual void Populate()
		{
			if (cutOperation == null)
			{
				throw new ApplicationException("CutOperation is not initialized.");
			}
		}
		#endregion
	}
	#endregion
	#region Oval cutting operation
	internal class OvalCuttingOperation	: AbstractCuttingOperation
	{
		#region Method: Populate
		internal override	void Populate()
		{
			base.Populate();
			// The indexer returns the first child element with that name, so a missing child fails
			// when InnerText is read. Invariant culture means "12.5" is read as 12.5 whatever the
			// machine locale is.
			cutOperation.X = decimal.Parse(xmlNode["x"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Y = decimal.Parse(xmlNode["y"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Length = decimal.Parse(xmlNode["length"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Width = decimal.Parse(xmlNode["width"].InnerText, CultureInfo.InvariantCulture);
		}
		#endregion
	}
	#endregion
	#region Left end cut
	internal class LeftEndCuttingOperation : AbstractCuttingOperation
	{
		#region Method: Populate
		/// <summary>
		/// Reads the same four child elements as RightEndCuttingOperation. Only the CutType code
		/// set by the factory tells the two apart.
		/// </summary>
		internal override void Populate()
		{
			cutOperation.X = decimal.Parse(xmlNode["distanceFromFence"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Y = decimal.Parse(xmlNode["distanceFromTableSurface"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Angle = decimal.Parse(xmlNode["cutAngle"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Bevel = decimal.Parse(xmlNode["bevelAngle"].InnerText, CultureInfo.InvariantCulture);
		}
		#endregion
	}
	#endregion
	#region Right end cut operation
	internal class RightEndCuttingOperation : AbstractCuttingOperation
	{
		#region Method: Populate
		internal override void Populate()
		{
			cutOperation.X = decimal.Parse(xmlNode["distanceFromFence"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Y = decimal.Parse(xmlNode["distanceFromTableSurface"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Angle = decimal.Parse(xmlNode["cutAngle"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Bevel = decimal.Parse(xmlNode["bevelAngle"].InnerText, CultureInfo.InvariantCulture);
		}
		#endregion
	}
	#endregion
	#region Rectangular cut operation
	internal class RectagluarCuttingOperation : AbstractCuttingOperation
	{
		#region Method: Populate
		internal override void Populate()
		{
			// Fills the same X, Y, Length and Width fields as the oval cut, but reads them from
			// differently named child elements.
			cutOperation.X = decimal.Parse(xmlNode["distanceAlongTheJoist"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Y = decimal.Parse(xmlNode["distanceFromTopOfJoist"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Length = decimal.Parse(xmlNode["lengthOfHole"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Width = decimal.Parse(xmlNode["widthOfHole"].InnerText, CultureInfo.InvariantCulture);
		}
		#endregion
	}
	#endregion
	#region Round cut operation
	internal class RoundCuttingOperation : AbstractCuttingOperation
	{
		#region Method: Populate
		internal override void Populate()
		{
			// Sets Diameter instead of Length and Width. Fields it does not assign keep whatever
			// value the CutOperation already had.
			cutOperation.X = decimal.Parse(xmlNode["distanceAlongTheJoist"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Y = decimal.Parse(xmlNode["distanceFromTopOfJoist"].InnerText, CultureInfo.InvariantCulture);
			cutOperation.Diameter = decimal.Parse(xmlNode["holeDiameter"].InnerText, CultureInfo.InvariantCulture);
		}
		#endregion
	}
	#endregion
	#region CutOperationMgr methods
	internal class CutOperationMgr
	{
		#region Method: CreateCuttingOperation
		/// <summary>
		/// Creates and tags the operation object but does not parse anything. Parsing happens only
		/// when the caller later calls Populate.
		/// </summary>
		public static AbstractCuttingOperation CreateCuttingOperation(System.Xml.XmlNode node)
		{
			// Uses LocalName, so a namespace prefix on the element is ignored. The comparisons are
			// exact and case-sensitive, so "RoundCut" would match none of them.
			string		nodeName = node.LocalName;
			AbstractCuttingOperation	abstractCuttingOperation = null;
			#region Round cut
			if (nodeName == "roundCut") 
			{
				abstractCuttingOperation = new RoundCuttingOperation();
				abstractCuttingOperation.XmlNode = node;
				abstractCuttingOperation.CutType = "RND";
				return abstractCuttingOperation;
			} 
			#endregion 
			#region Left End Cut
			else if (nodeName == "leftEndCut") 
			{
				abstractCuttingOperation = new LeftEndCuttingOperation();
				abstractCuttingOperation.XmlNode = node;
				abstractCuttingOperation.CutType = "LE";
				return abstractCuttingOperation;
			} 
			#endregion 
			#region Right End Cut
			else if (nodeName == "rightEndCut") 
			{
				abstractCuttingOperation = new RightEndCuttingOperation();
				abstractCuttingOperation.XmlNode = node;
				abstractCuttingOperation.CutType = "RE";
				return abstractCuttingOperation;
			} 
			#endregion 
			#region Oval Cut
			else if (nodeName == "ovalCut") 
			{
				abstractCuttingOperation = new OvalCuttingOperation();
				abstractCuttingOperation.XmlNode = node;
				abstractCuttingOperation.CutType = "OVAL";
				return abstractCuttingOperation;
			}
			#endregion
			#region Rectangular Cut
			else if (nodeName == "rectangularCut") 
			{
				abstractCuttingOperation = new RectagluarCuttingOperation();
				abstractCuttingOperation.XmlNode = node;
				abstractCuttingOperation.CutType = "RECT";
				return abstractCuttingOperation;
			}
			#endregion
			// Each recognised name returns early, so this point is reached only for an unknown
			// name. At that point the variable is still null.
			if (abstractCuttingOperation == null)
			{
				throw new ApplicationException("Illeage cut type found for " + nodeName);
			}
			return abstractCuttingOperation;	
		}
		#endregion
	}
	#endregion		
}
