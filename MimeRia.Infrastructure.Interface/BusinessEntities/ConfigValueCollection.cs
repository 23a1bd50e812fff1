/*
 * An ArrayList restricted in its typed members to ConfigValueNew. The Add overloads return the
 * stored item, so a caller can add an item and fill it in one step.
 */
using System;
using System.Collections;
using System.ComponentModel;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{

	[Serializable()]
	[EditorBrowsable( EditorBrowsableState.Advanced )]
	public class ConfigValueCollection : ArrayList
	{
		public ConfigValueNew Add(ConfigValueNew obj)
		{
			base.Add(obj);
			return obj;
		}

		public ConfigValueNew Add()
		{
			// Creates an empty ConfigValueNew, stores it, and returns it so the caller can set
			// Key, Value and DefaultValue afterwards.
			return Add(new ConfigValueNew());
		}

		public void Insert(int index, ConfigValueNew obj)
		{
			base.Insert(index, obj);
		}

		public void Remove(ConfigValueNew obj)
		{
			base.Remove(obj);
		}

		public new ConfigValueNew this[int index]
		{
			get
			{
				// Throws InvalidCastException if a different type was stored through the inherited
				// Add(object).
				return (ConfigValueNew) base[index];
			}
			set
			{
				base[index] = value;
			}
		}
	}
}
