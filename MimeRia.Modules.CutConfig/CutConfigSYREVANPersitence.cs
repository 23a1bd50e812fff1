/*
 * Defines two serializable holders, each pairing an int with a Hashtable, one holding a panel
 * number and the other a cart number. Because both are marked Serializable, the Hashtable and
 * everything stored in it must also be serializable for binary serialization to succeed.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using Infragistics.Win.UltraWinEditors;
using MimeRia.Modules.CutConfig.Constants;
using MimeRia.Infrastructure.PersistenceManager;

namespace MimeRia.Modules.CutConfig
{
    [Serializable]
    public class BundlePanelMappingPersis
    {
        private int _panelNumber;
        /// <summary>
        /// Null until the setter runs; the getter hands back this same instance, so changes made
        /// through it change this object.
        /// </summary>
        private Hashtable _ht;

        public int PanelNumber
        {
            get { return _panelNumber; }
            set { _panelNumber = value;
            }
        }

        public Hashtable Hashtable
        {
            get { return _ht; }
            set
            {
                _ht = value;
            }
        }
    }

    [Serializable]
    public class CartToDoorMappingPersis
    {
        private int _cartNumber;
        private Hashtable _ht;

        public int CartNumber
        {
            get { return _cartNumber; }
            set
            {
                _cartNumber = value;
            }
        }

        public Hashtable Hashtable
        {
            get { return _ht; }
            set
            {
                _ht = value;
            }
        }
    }
}
