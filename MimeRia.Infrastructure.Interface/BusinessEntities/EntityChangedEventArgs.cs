/*
 * Event arguments carrying the PSJBase entity that changed; the parameterless constructor leaves
 * PSJEntity null, so handlers must allow for that.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class EntityChangedEventArgs : EventArgs
    {
        #region Members

        private PSJBase psjBase = null;
        #endregion Members

        #region Constructors
        public EntityChangedEventArgs()
        { 
            
        }



        public EntityChangedEventArgs(PSJBase psjBase)
        { 
            this.psjBase = psjBase;
        }

        #endregion Constructors


        #region Properties


        /// <summary>
        /// Read-only, so the entity can only be supplied through the constructor.
        /// </summary>
        public PSJBase PSJEntity 
        {
            get { return psjBase; }
        }

        #endregion Properties

    }

}
