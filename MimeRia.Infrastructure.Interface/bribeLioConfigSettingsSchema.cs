/*
 * Defines the object model that XmlSerializer maps onto the settings XML, rooted at
 * bribeLioConfigSettings. Each settings class keeps a public double-underscore field that carries
 * the XML mapping attributes, plus a matching XmlIgnore property for code to use. Getters for
 * nested objects and lists create an empty child on first read, so they never return null.
 * Repeated child elements are held in ArrayList subclasses with typed Add, Insert, Remove and
 * indexer members, and wrapper classes such as ExplorerBarGroups forward list calls to them. On
 * write, null fields are left out, and the login-attempts element is written only when its
 * Specified flag is set.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Xml.Serialization;

////////////////////////////////////////////////////////////////////
// 
// GroupCollection class
// 

namespace MimeRia.Infrastructure.Interface
{
	/// <summary>
	/// Items must be Group instances: the inherited object-typed ArrayList methods still accept any
	/// object, and the typed indexer below would then throw InvalidCastException when that entry is
	/// read.
	/// </summary>
	[Serializable]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class GroupCollection : ArrayList
	{
		/// <summary>
		/// Returns the same instance it was given, so a caller can add an item and keep configuring
		/// it in one expression; null is accepted and stored as an entry.
		/// </summary>
		public Group Add(Group obj)
		{
			base.Add(obj); 
			return obj;
		}

		/// <summary>
		/// Appends a new Group whose fields are all null and returns it for the caller to fill in.
		/// </summary>
		public Group Add() 
		{			
			return Add(new Group());
		}
		
		/// <summary>
		/// Index may range from 0 to Count inclusive, where Count appends at the end; anything else
		/// makes ArrayList throw ArgumentOutOfRangeException.
		/// </summary>
		public void Insert(int index,Group obj)
		{
			base.Insert(index,obj);
		}

		/// <summary>
		/// Removes only the first entry equal to obj. Group does not override Equals, so this is
		/// the first reference to the same instance; an absent obj leaves the list unchanged.
		/// </summary>
		public void Remove(Group obj)
		{
			base.Remove(obj);
		}
		
		/// <summary>
		/// Hides ArrayList's object indexer with a typed one that casts on get; code holding this
		/// list as an ArrayList reaches the base indexer and skips the cast.
		/// </summary>
		new public Group this[int index]
		{
			get { return (Group)base[index]; }
			set { base[index] = value; }
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ContextMenuCollection class
	// 

	[Serializable]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class ContextMenuCollection : ArrayList
	{
		/// <summary>
		/// Same typed-list pattern as GroupCollection, for ContextMenu items, which ContextMenus
		/// writes as repeated ContextMenu elements.
		/// </summary>
		public ContextMenu Add(ContextMenu obj)
		{
			base.Add(obj); 
			return obj;
		}

		public ContextMenu Add() 
		{			
			// Needs ContextMenu's public parameterless constructor; the new entry starts with
			// every attribute null, so it writes as a bare element until filled in.
			return Add(new ContextMenu());
		}
		
		public void Insert(int index,ContextMenu obj)
		{
			base.Insert(index,obj);
		}

		/// <summary>
		/// ContextMenu does not override Equals either, so removal matches by reference.
		/// </summary>
		public void Remove(ContextMenu obj)
		{
			base.Remove(obj);
		}
		
		new public ContextMenu this[int index]
		{
			get { return (ContextMenu)base[index]; }
			set { base[index] = value; }
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// MessageCollection class
	// 

	[Serializable]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class MessageCollection : ArrayList
	{
		/// <summary>
		/// Typed list of Message items, built on the same pattern as GroupCollection.
		/// </summary>
		public Message Add(Message obj)
		{
			base.Add(obj); 
			return obj;
		}

		public Message Add() 
		{			
			return Add(new Message());
		}
		
		public void Insert(int index,Message obj)
		{
			base.Insert(index,obj);
		}

		public void Remove(Message obj)
		{
			base.Remove(obj);
		}
		
		new public Message this[int index]
		{
			// Throws InvalidCastException if a non-Message object was stored through an inherited
			// ArrayList method.
			get { return (Message)base[index]; }
			set { base[index] = value; }
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ValidationCollection class
	// 

	[Serializable]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class ValidationCollection : ArrayList
	{
		/// <summary>
		/// Typed list of Validation items, built on the same pattern as GroupCollection.
		/// </summary>
		public Validation Add(Validation obj)
		{
			base.Add(obj); 
			return obj;
		}

		public Validation Add() 
		{			
			return Add(new Validation());
		}
		
		public void Insert(int index,Validation obj)
		{
			base.Insert(index,obj);
		}

		public void Remove(Validation obj)
		{
			base.Remove(obj);
		}
		
		new public Validation this[int index]
		{
			get { return (Validation)base[index]; }
			set { base[index] = value; }
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ValidationTypeCollection class
	// 

	[Serializable]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class ValidationTypeCollection : ArrayList
	{
		/// <summary>
		/// Typed list of ValidationType items, built on the same pattern as GroupCollection.
		/// </summary>
		public ValidationType Add(ValidationType obj)
		{
			base.Add(obj); 
			return obj;
		}

		public ValidationType Add() 
		{			
			return Add(new ValidationType());
		}
		
		public void Insert(int index,ValidationType obj)
		{
			base.Insert(index,obj);
		}

		public void Remove(ValidationType obj)
		{
			base.Remove(obj);
		}
		
		new public ValidationType this[int index]
		{
			get { return (ValidationType)base[index]; }
			set { base[index] = value; }
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ServiceCollection class
	// 

	[Serializable]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class ServiceCollection : ArrayList
	{
		/// <summary>
		/// Typed list of Service items, built on the same pattern as GroupCollection.
		/// </summary>
		public Service Add(Service obj)
		{
			base.Add(obj); 
			return obj;
		}

		public Service Add() 
		{			
			return Add(new Service());
		}
		
		public void Insert(int index,Service obj)
		{
			base.Insert(index,obj);
		}

		public void Remove(Service obj)
		{
			base.Remove(obj);
		}
		
		new public Service this[int index]
		{
			get { return (Service)base[index]; }
			set { base[index] = value; }
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// UIElementCollection class
	// 

	[Serializable]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	public class UIElementCollection : ArrayList
	{
		/// <summary>
		/// Typed list of UIElement items, which UIElements writes as repeated UIElement elements.
		/// </summary>
		public UIElement Add(UIElement obj)
		{
			base.Add(obj); 
			return obj;
		}

		public UIElement Add() 
		{			
			return Add(new UIElement());
		}
		
		public void Insert(int index,UIElement obj)
		{
			base.Insert(index,obj);
		}

		public void Remove(UIElement obj)
		{
			base.Remove(obj);
		}
		
		new public UIElement this[int index]
		{
			get { return (UIElement)base[index]; }
			set { base[index] = value; }
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// bribeLioConfigSettings class
	// 

	[Serializable]
	[XmlRoot(ElementName="bribeLioConfigSettings",IsNullable=false)]
	public class bribeLioConfigSettings
	{
		/// <summary>
		/// Public so XmlSerializer can read and write it; EditorBrowsable Advanced keeps it out of
		/// default IntelliSense so code goes through the property. Null here means the element is
		/// omitted on write.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(bribeLioAppSettings),ElementName="bribeLioAppSettings",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public bribeLioAppSettings __bribeLioAppSettings;
		
		/// <summary>
		/// XmlIgnore stops the serializer from writing this property as a second element. Because
		/// the getter creates an empty object on first read, simply reading it makes the element
		/// appear in the next serialization.
		/// </summary>
		[XmlIgnore]
		public bribeLioAppSettings bribeLioAppSettings
		{
			get{ if(__bribeLioAppSettings == null) { 
						__bribeLioAppSettings = new bribeLioAppSettings(); }
				return __bribeLioAppSettings; } 
			// Assigning null is allowed; the next get replaces it with a new empty object.
			set{__bribeLioAppSettings = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(ShellSettings),ElementName="ShellSettings",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public ShellSettings __ShellSettings;
		
		/// <summary>
		/// Same lazy pattern: on an object loaded from XML without a ShellSettings element, reading
		/// this returns a new empty ShellSettings rather than null.
		/// </summary>
		[XmlIgnore]
		public ShellSettings ShellSettings
		{
			get{ if(__ShellSettings == null) { 
						__ShellSettings = new ShellSettings(); }
				return __ShellSettings; } 
			set{__ShellSettings = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(ContextMenus),ElementName="ContextMenus",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public ContextMenus __ContextMenus;
		
		/// <summary>
		/// Lazy like the others, so configSettings.ContextMenus.Add(...) works without a null check
		/// even when the XML had no ContextMenus element.
		/// </summary>
		[XmlIgnore]
		public ContextMenus ContextMenus
		{
			get{ if(__ContextMenus == null) { 
						__ContextMenus = new ContextMenus(); }
				return __ContextMenus; } 
			set{__ContextMenus = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(Messages),ElementName="Messages",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public Messages __Messages;
		
		[XmlIgnore]
		public Messages Messages
		{
			get{ if(__Messages == null) { 
						__Messages = new Messages(); }
				return __Messages; } 
			set{__Messages = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(bribeLioServices),ElementName="bribeLioServices",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public bribeLioServices __bribeLioServices;
		
		/// <summary>
		/// Same lazy getter as the other child sections.
		/// </summary>
		[XmlIgnore]
		public bribeLioServices bribeLioServices
		{
			get{ if(__bribeLioServices == null) { 
						__bribeLioServices = new bribeLioServices(); }
				return __bribeLioServices; } 
			set{__bribeLioServices = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(ValidationRules),ElementName="ValidationRules",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public ValidationRules __ValidationRules;
		
		/// <summary>
		/// Same lazy getter as the other child sections.
		/// </summary>
		[XmlIgnore]
		public ValidationRules ValidationRules
		{
			get{ if(__ValidationRules == null) { 
						__ValidationRules = new ValidationRules(); }
				return __ValidationRules; } 
			set{__ValidationRules = value;}
		}
		
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// bribeLioAppSettings class
	// 

	[Serializable]
	[XmlType(TypeName="bribeLioAppSettings")]
	public class bribeLioAppSettings
	{
		/// <summary>
		/// DataType unsignedByte matches the 0 to 255 range of byte; an element whose text is
		/// outside that range or not a number makes deserialization fail.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(ElementName="MaximumAllowedLoginAttempts",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="unsignedByte")]
		public byte __MaximumAllowedLoginAttempts;
		
		/// <summary>
		/// XmlSerializer pairs a bool named after a member plus Specified with that member: while
		/// it is false the element is not written, and reading a document that contains the element
		/// sets it to true.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlIgnore]
		public bool __MaximumAllowedLoginAttemptsSpecified;
		
		/// <summary>
		/// Setting through the property also raises the Specified flag, so even assigning 0 makes
		/// the element appear on write; assigning the field directly leaves the flag as it was.
		/// Reading returns 0 when the element was absent.
		/// </summary>
		[XmlIgnore]
		public byte MaximumAllowedLoginAttempts
		{
			get{ return __MaximumAllowedLoginAttempts; } 
			set{__MaximumAllowedLoginAttempts = value;__MaximumAllowedLoginAttemptsSpecified = true;}
		}
		
		/// <summary>
		/// String elements have no lazy default: an absent element reads back as null, and a null
		/// value is left out on write.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(ElementName="ConnectionString",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string")]
		public string __ConnectionString;
		
		[XmlIgnore]
		public string ConnectionString
		{
			get{ return __ConnectionString; } 
			set{__ConnectionString = value;}
		}
		
		/// <summary>
		/// Kept as one unparsed string; this class does no splitting or checking of its content.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(ElementName="MaterialListItemColumns",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string")]
		public string __MaterialListItemColumns;
		
		[XmlIgnore]
		public string MaterialListItemColumns
		{
			get{ return __MaterialListItemColumns; } 
			set{__MaterialListItemColumns = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(ElementName="MarkOperationColumns",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string")]
		public string __MarkOperationColumns;
		
		[XmlIgnore]
		public string MarkOperationColumns
		{
			get{ return __MarkOperationColumns; } 
			set{__MarkOperationColumns = value;}
		}
		
		/// <summary>
		/// Also an unparsed string, passed through exactly as it appears in the XML.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(ElementName="ExportFileFilter",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string")]
		public string __ExportFileFilter;
		
		[XmlIgnore]
		public string ExportFileFilter
		{
			get{ return __ExportFileFilter; } 
			set{__ExportFileFilter = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(ElementName="CutOperationColumns",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string")]
		public string __CutOperationColumns;
		
		[XmlIgnore]
		public string CutOperationColumns
		{
			get{ return __CutOperationColumns; } 
			set{__CutOperationColumns = value;}
		}
		
		/// <summary>
		/// Same unparsed string element as the other column settings.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(ElementName="MLXColumns",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string")]
		public string __MLXColumns;
		
		[XmlIgnore]
		public string MLXColumns
		{
			get{ return __MLXColumns; } 
			set{__MLXColumns = value;}
		}
		
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ShellSettings class
	// 

	[Serializable]
	[XmlType(TypeName="ShellSettings")]
	public class ShellSettings
	{
		/// <summary>
		/// Both children use lazy getters, so code can reach ShellSettings.ExplorerBarGroups or
		/// ShellSettings.UIElements on a new or partly loaded tree without null checks.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(ExplorerBarGroups),ElementName="ExplorerBarGroups",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public ExplorerBarGroups __ExplorerBarGroups;
		
		[XmlIgnore]
		public ExplorerBarGroups ExplorerBarGroups
		{
			get{ if(__ExplorerBarGroups == null) { 
						__ExplorerBarGroups = new ExplorerBarGroups(); }
				return __ExplorerBarGroups; } 
			set{__ExplorerBarGroups = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(UIElements),ElementName="UIElements",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public UIElements __UIElements;
		
		[XmlIgnore]
		public UIElements UIElements
		{
			get{ if(__UIElements == null) { 
						__UIElements = new UIElements(); }
				return __UIElements; } 
			set{__UIElements = value;}
		}
		
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ExplorerBarGroups class
	// 

	[Serializable]
	[XmlType(TypeName="ExplorerBarGroups")]
	public class ExplorerBarGroups
	{
		/// <summary>
		/// XmlElement on a list field, with ElementName Group, makes the serializer write each item
		/// as a Group element directly inside ExplorerBarGroups with no extra wrapper; Type tells
		/// it the item type, which a plain ArrayList does not carry.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(Group),ElementName="Group",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public GroupCollection __GroupCollection;

		/// <summary>
		/// -4 is the standard COM DISPID_NEWENUM; tagging GetEnumerator with it lets COM automation
		/// clients enumerate the groups.
		/// </summary>
		const int DISPID_NEWENUM = -4;
		[System.Runtime.InteropServices.DispId(DISPID_NEWENUM)]
		public System.Collections.IEnumerator GetEnumerator() 
		{
			// Goes through the lazy property, so enumerating a wrapper with no groups yields
			// nothing instead of failing on null.
			return this.GroupCollection.GetEnumerator();
		}
		
		public Group Add(Group obj) 
		{			
			return this.GroupCollection.Add(obj);
		}
		
		/// <summary>
		/// Read-only; replacing an item goes through GroupCollection's indexer. An out-of-range
		/// index throws ArgumentOutOfRangeException.
		/// </summary>
		[XmlIgnore]
		public Group this[int index]
		{
			get { return this.GroupCollection[index]; }
		}
		
		[XmlIgnore]
		public int Count 
		{
			get { return this.GroupCollection.Count; }
		}
		
		public void Clear() 
		{
			this.GroupCollection.Clear();
		}
		
		/// <summary>
		/// Looks the item up by index, then removes it by value. If the same instance is also
		/// stored at a lower index, that earlier entry is removed instead: for [a, b, a], Remove(2)
		/// returns a and leaves [b, a].
		/// </summary>
		public Group Remove(int index)
		{
			Group obj = this.GroupCollection[index];
			this.GroupCollection.Remove(obj);
			return obj;
		}
		
		/// <summary>
		/// Takes any object; a value that is not in the list, or not a Group, leaves the list
		/// unchanged.
		/// </summary>
		public void Remove(object obj) 
		{
			this.GroupCollection.Remove((object)obj);
		}
		
		[XmlIgnore]
		public GroupCollection GroupCollection
		{
			// Setting null is allowed; the next read replaces it with an empty collection, so
			// every wrapper method sees a list.
			get{ if(__GroupCollection == null) { 
						__GroupCollection = new GroupCollection(); }
				return __GroupCollection; } 
			set{ __GroupCollection = value;}
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ContextMenu class
	// 

	[Serializable]
	[XmlType(TypeName="ContextMenu")]
	public class ContextMenu
	{
		/// <summary>
		/// Unqualified attributes are written without a namespace prefix on the ContextMenu
		/// element; a null string leaves the attribute out.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="Name",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __Name;
		
		[XmlIgnore]
		public string Name
		{
			get{ return __Name; } 
			set{__Name = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="Text",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __Text;
		
		[XmlIgnore]
		public string Text
		{
			get{ return __Text; } 
			set{__Text = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="GroupName",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __GroupName;
		
		[XmlIgnore]
		public string GroupName
		{
			get{ return __GroupName; } 
			set{__GroupName = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="CommandName",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __CommandName;
		
		[XmlIgnore]
		public string CommandName
		{
			get{ return __CommandName; } 
			set{__CommandName = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="ModuleName",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __ModuleName;
		
		[XmlIgnore]
		public string ModuleName
		{
			get{ return __ModuleName; } 
			set{__ModuleName = value;}
		}
		
		/// <summary>
		/// One raw string; this class does not split or validate it.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="VisibleGroups",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __VisibleGroups;
		
		[XmlIgnore]
		public string VisibleGroups
		{
			get{ return __VisibleGroups; } 
			set{__VisibleGroups = value;}
		}
		
		/// <summary>
		/// Stored as plain text; nothing in this class links it to another ContextMenu object.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="ParentMenuId",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __ParentMenuId;
		
		[XmlIgnore]
		public string ParentMenuId
		{
			get{ return __ParentMenuId; } 
			set{__ParentMenuId = value;}
		}
		
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// Group class
	// 

	[Serializable]
	[XmlType(TypeName="Group")]
	public class Group
	{
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="Name",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __Name;

		[XmlIgnore]
		public string Name
		{
			get{ return __Name; } 
			set{__Name = value;}
		}
		
		/// <summary>
		/// Kept as a string rather than a bool, so the attribute text is exposed exactly as
		/// written, with no parsing or validation.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="TopMost",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __TopMost;
		
		[XmlIgnore]
		public string TopMost
		{
			get{ return __TopMost; } 
			set{__TopMost = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="Title",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __Title;
		
		[XmlIgnore]
		public string Title
		{
			get{ return __Title; } 
			set{__Title = value;}
		}
		
		/// <summary>
		/// Also a raw string attribute with no conversion.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="TopGroup",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __TopGroup;
		
		[XmlIgnore]
		public string TopGroup
		{
			get{ return __TopGroup; } 
			set{__TopGroup = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="SmartPartTitle",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __SmartPartTitle;
		
		[XmlIgnore]
		public string SmartPartTitle
		{
			get{ return __SmartPartTitle; } 
			set{__SmartPartTitle = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="ImagePath",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __ImagePath;
		
		[XmlIgnore]
		public string ImagePath
		{
			get{ return __ImagePath; } 
			set{__ImagePath = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="ImageName",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __ImageName;
		
		[XmlIgnore]
		public string ImageName
		{
			get{ return __ImageName; } 
			set{__ImageName = value;}
		}
		
		/// <summary>
		/// Raw string attribute, passed through unchanged.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="ImageString",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __ImageString;
		
		[XmlIgnore]
		public string ImageString
		{
			get{ return __ImageString; } 
			set{__ImageString = value;}
		}
		
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlAttribute(AttributeName="CommandName",Form=System.Xml.Schema.XmlSchemaForm.Unqualified,DataType="string")]
		public string __CommandName;
		
		[XmlIgnore]
		public string CommandName
		{
			get{ return __CommandName; } 
			set{__CommandName = value;}
		}
		
		/// <summary>
		/// XmlText maps this to the character content between the opening and closing Group tags;
		/// when null, the element is written with its attributes only.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlText(DataType="string")]
		public string __Value;
		
		[XmlIgnore]
		public string Value
		{
			get{ return __Value; } 
			set{__Value = value;}
		}
		
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// ContextMenus class
	// 

	[Serializable]
	[XmlType(TypeName="ContextMenus")]
	public class ContextMenus
	{
		/// <summary>
		/// Same wrapper pattern as ExplorerBarGroups: items are written as repeated ContextMenu
		/// elements directly under ContextMenus.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(ContextMenu),ElementName="ContextMenu",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public ContextMenuCollection __ContextMenuCollection;

		const int DISPID_NEWENUM = -4;
		[System.Runtime.InteropServices.DispId(DISPID_NEWENUM)]
		public System.Collections.IEnumerator GetEnumerator() 
		{
			return this.ContextMenuCollection.GetEnumerator();
		}
		
		public ContextMenu Add(ContextMenu obj) 
		{			
			return this.ContextMenuCollection.Add(obj);
		}
		
		[XmlIgnore]
		public ContextMenu this[int index]
		{
			get { return this.ContextMenuCollection[index]; }
		}
		
		[XmlIgnore]
		public int Count 
		{
			get { return this.ContextMenuCollection.Count; }
		}
		
		public void Clear() 
		{
			this.ContextMenuCollection.Clear();
		}
		
		/// <summary>
		/// Same lookup-then-remove-by-value as ExplorerBarGroups.Remove(int), so a duplicated
		/// instance is removed at its first position.
		/// </summary>
		public ContextMenu Remove(int index)
		{
			ContextMenu obj = this.ContextMenuCollection[index];
			this.ContextMenuCollection.Remove(obj);
			return obj;
		}
		
		public void Remove(object obj) 
		{
			this.ContextMenuCollection.Remove((object)obj);
		}
		
		[XmlIgnore]
		public ContextMenuCollection ContextMenuCollection
		{
			// Lazy creation keeps Count, Clear and the indexer from failing when the XML had no
			// ContextMenu children.
			get{ if(__ContextMenuCollection == null) { 
						__ContextMenuCollection = new ContextMenuCollection(); }
				return __ContextMenuCollection; } 
			set{ __ContextMenuCollection = value;}
		}
	}
	
	////////////////////////////////////////////////////////////////////
	// 
	// UIElements class
	// 

	[Serializable]
	[XmlType(TypeName="UIElements")]
	public class UIElements
	{
		/// <summary>
		/// Same wrapper pattern: items are written as repeated UIElement elements directly under
		/// UIElements.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		[XmlElement(Type=typeof(UIElement),ElementName="UIElement",IsNullable=false,Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
		public UIElementCollection __UIElementCollection;

		const int DISPID_NEWENUM = -4;
		[System.Runtime.InteropServices.DispId(DISPID_NEWENUM)]
		public System.Collections.IEnumerator GetEnumerator() 
		{
			return this.UIElementCollection.GetEnumerator();
		}
		
		public UIElement Add(UIElement obj) 
		{			
			return this.UIElementCollection.Add(obj);
		}
		
		[XmlIgnore]
		public UIElement this[int index]
		{
			get { return this.UIElementCollection[index]; }
		}
		
		[XmlIgnore]
		public int Count 
		{
			get { return this.UIElementCollection.Count; }
		}
		
		public void Clear() 
		{
			this.UIElementCollection.Clear();
		}
		
		/// <summary>
		/// Removes by value after the index lookup, so a duplicated instance is removed at its
		/// first position.
		/// </summary>
		public UIElement Remove(int index)
		{
			UIElement obj = this.UIElementCollection[index];
			this.UIElementCollection.Remove(obj);
			return obj;
		}
		
		public void Remove(object obj) 
		{
			this.UIElementCollection.Remove((object)obj);
		}
		
		[XmlIgnore]
		public UIElementCollection UIElementCollection
		{
			// Lazy creation means a UIElements read from XML with no UIElement children still
			// reports Count 0 instead of failing.
			get{ if(__UIElementCollection == null) { 
						__UIElementCollection = new UIElementCollection(); }
				return __UIElementCollection; } 
			set{ __UIElementCollection = value;}
		}
	}
}
