/*
 * PSJBase is the base for project, stock and job tree nodes. It holds the node's identity (UID,
 * ParentID, ChildID), its version and its parent's version, a description, a status, an icon and a
 * node type. CopyFromPsjData fills the identity fields from a PSJData. The Status setter raises
 * PropertyChanged when the value changes. Properties marked IgnoreColumn are left out of the
 * DataTable that bribeLioCollectionBase builds when it is given no column list.
 */
using System;
using System.Drawing;

using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.BusinessEntities.Constants;

using MimeRia.Infrastructure.bribeLioSharedServices;
using MimeRia.Infrastructure.JalriTo;

using OrmLib;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
   /// <summary>
   ///    Item : Base class of all the PSJ(Project | Stock | Job) Data classes
   /// </summary>
   [Serializable]
   public class PSJBase : bribeLioBusinessEntityBase
   {
      #region InstanceVariables

      private int            uid = 0;
      private PSJNodeType    nodeType;
      private Image          imageIcon;

      private int            parentID = 0;
      /// <summary>
      /// This field is protected so derived classes can assign it; a value of 0 is what makes IsNew
      /// return true.
      /// </summary>
      protected int            childID  = 0;

      private int            version = 0;
      private int            parentVersion = 0;

      private string         fullPathKey = string.Empty;

      protected string         description = string.Empty;
      /// <summary>
      /// Only derived classes can set this flag; HasChildren exposes it read-only.
      /// </summary>
      protected bool           hasChildren = false;

      private Status         status;

      #endregion

      #region Events
      /// <summary>
      /// Handlers receive this entity as the sender and the new status value as the changed object.
      /// </summary>
      public event PropertyChanged PropertyChanged;

      protected void FirePropertyChangedEvent(object changedObject)
      {
         if(PropertyChanged != null)
         {
            PropertyChanged(this, changedObject);
         }
      }
      #endregion

      #region Properties
      [IgnoreColumn]
      public int UID
      {
         get
         {
            return this.uid;
         }
         set
         {
            this.uid = value;
         }
      }

      [IgnoreColumn]
      public string FullPathName
      {
         get
         {
            return this.fullPathKey;
         }
         set
         {
            this.fullPathKey = value;
         }
      }

      [IgnoreColumn]
      public PSJNodeType NodeType
      {
         get
         {
            return this.nodeType;
         }
         set
         {
            this.nodeType = value;
         }
      }

      /// <summary>
      /// Unlike the surrounding properties, ImageIcon has no IgnoreColumn attribute, so it becomes
      /// a DataTable column whenever no column list is given.
      /// </summary>
      [IgnoreEqual]
      public Image ImageIcon
      {
         get
         {
            return this.imageIcon;
         }
         set
         {
            this.imageIcon = value;
         }
      }
      [IgnoreColumn]
      public bool IsNew
      {
         get
         {
            // A node counts as new until it has a nonzero ChildID. For example, CopyFromPsjData
            // sets ChildID from data.PrimaryKey, so IsNew turns false once that key is nonzero.
            return (this.childID == 0);
         }
      }

      [IgnoreColumn]
      public virtual Status Status
      {
         get
         {
            return this.status;
         }
         set
         {
            // The event fires before the field is updated, so handlers that read Status still see
            // the old value. Assigning an equal value raises no event.
            if(status != value)
            {
               FirePropertyChangedEvent(value);
            }

            status = value;
         }
      }

      [IgnoreColumn]
      public int ParentID
      {
         get
         {
            return this.parentID;
         }
         set
         {
            this.parentID = value;
         }
      }

      [IgnoreColumn]
      public int ChildID
      {
         get
         {
            return this.childID;
         }
         set
         {
            this.childID = value;
         }
      }

      [IgnoreColumn]
      public int Version
      {
         get
         {
            return this.version;
         }
         set
         {
            this.version = value;
         }
      }

      [IgnoreColumn]
      public int ParentVersion
      {
         get
         {
            return this.parentVersion;
         }
         set
         {
            this.parentVersion = value;
         }
      }

      [IgnoreColumn]
      public string Description
      {
         get
         {
            return this.description;
         }
         set
         {
            this.description = value;
         }
      }

      [IgnoreColumn]
      public bool HasChildren
      {
         get
         {
            return hasChildren;
         }
      }
      #endregion
      /// <summary>
      /// Copies identity, version, description and node type. Status, ImageIcon, FullPathName and
      /// the children flag keep their current values.
      /// </summary>
      public void CopyFromPsjData(PSJData data)
      {
         this.ChildID = data.PrimaryKey;
         this.UID = data.UID;
         this.ParentID = data.ParentID;
         this.Version = data.Version;
         this.Description = data.Description;
         // A node without a parent gets ParentVersion 0. For example, if the parent's Version is
         // 3, ParentVersion becomes 3.
         this.ParentVersion = (null != data.Parent) ? data.Parent.Version : 0;
         this.NodeType      = data.NodeType;
       }
     }

}
