using System;
using System.Collections;

using Microsoft.Practices.CompositeUI;

using MimeRia.Infrastructure.Interface;

using MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN;

namespace MimeRia.Modules.Reports
{
	#region Enumeration Definitions
	public class DesignReportTypes : SYREVANFacadeBase
	{
		/// <summary>
		/// Static initializers run in textual order, so this support object exists before the four
		/// SYREVANPrototype fields below receive it by ref.
		/// </summary>
		protected static SYREVANSharedSupport pSYREVANSharedSupport = new SYREVANSharedSupport(typeof(DesignReportTypes));

		/// <summary>
		/// Member names match the four prototype fields below, so a field's name can be turned back
		/// into a Names value with EnumName.
		/// </summary>
		public enum Names
		{
			POSGainXref,
			LinearFtgbyProduct,
			DetailedMaterialList,
			OperationList
		}

		protected DesignReportTypes()
		{}

		/// <summary>
		/// Each call builds a new object, but all instances read the same static support, so
		/// FirstItem is the same for each of them.
		/// </summary>
		public static DesignReportTypes GetInstance()
		{
			return new DesignReportTypes();
		}

		public override ISFT FirstItem
		{
			get
			{
				return pSYREVANSharedSupport.FirstItem();
			}
		}

		/// <summary>
		/// Static counterpart of FirstItem, reading the same shared support, so no instance is
		/// needed.
		/// </summary>
		public static ISFT ISFT
		{
			get
			{
				return pSYREVANSharedSupport.FirstItem();
			}
		}

		public Names EnumName(String @string)
		{
			// Enum.Parse is case-sensitive here. "OperationList" gives Names.OperationList, a
			// display label such as "Operation List" throws ArgumentException, and "2" parses as
			// DetailedMaterialList.
			return (Names) Enum.Parse(typeof(Names),@string);
		}

		/// <summary>
		/// Registration order follows field order here; FirstItem returns whatever
		/// pSYREVANSharedSupport reports first.
		/// </summary>
		public static SYREVANPrototype POSGainXref = new SYREVANPrototype(ref pSYREVANSharedSupport, "POS Gain Report");
		public static SYREVANPrototype LinearFtgbyProduct = new SYREVANPrototype(ref pSYREVANSharedSupport, "POS Order Report");
		public static SYREVANPrototype DetailedMaterialList = new SYREVANPrototype(ref pSYREVANSharedSupport, "Detailed Material List");
		public static SYREVANPrototype OperationList = new SYREVANPrototype(ref pSYREVANSharedSupport, "Operation List");
		
	}

	# endregion

	public class ReportDataArgs : EventArgs
    {
        public Hashtable Parameters;
        public ArrayList ParameterList;
        public ArrayList ReportList;

        public ReportDataArgs(Hashtable Parameters, ArrayList ParameterList, ArrayList ReportList)
	    {
            // The three collections are kept by reference, so later changes by the caller show
            // through these fields.
            this.Parameters = Parameters;
            this.ParameterList = ParameterList;
            this.ReportList = ReportList;
	    }
    }


}
