/*
 * Holds the job report types as static SYREVANPrototype fields built against one class-wide
 * SYREVANSharedSupport. The instance FirstItem and the static ISFT both read from that support,
 * and the job report selector walks the catalogue through ISFT.
 */
using System;
using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Reports
{
    /// <summary>
    /// Catalogue of job-level report types; each static SYREVANPrototype registers itself with the
    /// shared support on creation.
    /// </summary>
    public class JobReportTypes : SYREVANFacadeBase
    {
        /// <summary>
        /// Static initializers run in textual order, so this field must stay above the prototypes;
        /// if it were declared after them, each prototype would be handed a null reference.
        /// </summary>
        protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(JobReportTypes));

        #region Enumerator Names
        public enum Names
        {
            JobShippingReport
        }
        #endregion

        #region Static instances
        public static SYREVANPrototype JobShippingReport = new SYREVANPrototype(ref pSYREVANSharedSupport, "Job Shipping Report");
        #endregion

        protected JobReportTypes() { }

        public static JobReportTypes GetInstance()
        {
            return new JobReportTypes();
        }

        #region Overridables and attribute accessors/assigners
        override public ISFT FirstItem
        {
            get
            {
                return pSYREVANSharedSupport.FirstItem();
            }
        }
        /// <summary>
        /// Static alternative attribute accessor
        /// </summary>
        public static ISFT ISFT
        {
            get
            {
                return pSYREVANSharedSupport.FirstItem();
            }
        }
        public Names EnumName(string @string)
        {
            // Enum.Parse is case-sensitive here and throws ArgumentException for any text that is
            // not a Names member.
            return (Names)Enum.Parse(typeof(Names), @string);
        }
        #endregion
    }
}
