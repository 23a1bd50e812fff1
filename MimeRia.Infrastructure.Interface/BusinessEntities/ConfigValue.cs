/*
 * Holds one configuration entry as a plain serializable object: its key and full path key, its
 * current and default values kept as strings, a type name, a description, a display label and a
 * list of child entries. The constructor and GetInstance both give an entry whose Children list is
 * empty rather than null. DisplayName returns the stored name when one is set, otherwise Key. A
 * private helper can pass the full path key to the observation proxy's Notify.
 */
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   using System;
   using System.Collections;
   using OrmLib;

   using MimeRia.Infrastructure.bribeLioSharedServices;
   using MimeRia.Infrastructure.Interface.BusinessEntities;
   using MimeRia.Infrastructure.Interface.BusinessEntities.Helper;

   /// <summary>
   /// A configuration entry; Children starts as an empty list.
   /// </summary>
   [Serializable]
   public class ConfigValue
	{
      /// <summary>
      /// Default constructor
      /// </summary>
      public ConfigValue()
      {
         // Set here so callers can add children without a null check, though the Children setter
         // can still replace the list with null.
         Children = new ArrayList();
      }

      /// <summary>
      /// Creates a new instance
      /// </summary>
      public static ConfigValue GetInstance()
      {
         // Builds a fresh entry on each call, so no instance is shared between callers.
         return (new ConfigValue());
      }


      /// <summary>
      /// Names the entry by its full path, and this is the value SendNotify hands to observers.
      /// </summary>
      private string _fullPathKey;
      public string DefaultValue
      {
         get
         {
            return this._defaultValue;
         }

         set
         {
            this._defaultValue = value;
         }
      }

      public string FullPathKey
      {
         get
         {
            return this._fullPathKey;
         }

         set
         {
            this._fullPathKey = value;
         }
      }

      private string _key;
      public string Key
      {
         get
         {
            return this._key;
         }

         set
         {
            this._key = value;
         }
      }

      private string _displayName;
      public string DisplayName
      {
         get
         {
            // Falls back to Key when no display name is set.
            if(_displayName != null) return _displayName;
            // The result is null only when both the display name and Key are unset; an empty
            // display name is returned as it is and not replaced by Key.
            return _key;

         }
         set
         {
            this._displayName = value;
         }
      }

      private string _value;

      public string Value
      {
         get
         {
            return this._value;
         }
         set
         {
            this._value = value;
         }
      }

      private string _valueType;
      public string ValueType
      {
         get
         {
            return this._valueType;
         }

         set
         {
            this._valueType = value;
         }
      }

      string _defaultValue;

      public string Description
      {
         get
         {
            return this._description;
         }

         set
         {
            this._description = value;
         }
      }


   private string _description;

   bool _externalChildren;

   public bool ExternalChildren
   {
      get
      {
         return this._externalChildren;
      }
      set
      {
         // Converting a bool to bool changes nothing.
         this._externalChildren = Convert.ToBoolean(value);
      }
   }

   /// <summary>
   /// An untyped list, and nothing here checks that its items are ConfigValue entries.
   /// </summary>
   private ArrayList _children;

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

   /// <summary>
   /// send notify for the observation
   /// </summary>
   private void SendNotify()
   {
      // Notifies observers using the full path key.
      ConfigObservationProxy.GetInstance().Notify(_fullPathKey);
   }
	}
}
