/*
 * Describes one cut as a serializable entity whose position, angle, bevel and dimensions are
 * stored as strings, along with an ID, state and version, plus a typed collection for lists of
 * cuts. AdjustedX is the one computed member: for OVAL and RECT cuts it converts between the
 * stored X and a value offset by half the Length.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable()]
    public class Cutoperation : bribeLioBusinessEntityBase
    {
        #region MemberVariables

        private string cutType;
        private string x;
        private string y;
        private string angle;
        private string bevel;
        private string diameter;
        private string length;
        private string width;

        private int cutOperationID = 0;

        private string state;
        private int version;

        #endregion

        #region Properties

        public string CutType
        {
            get { return cutType; }
            set { cutType = value; }
        }

        public string X
        {
            get { return x; }
            set { x = value; }
        }
	
        public string AdjustedX
        {
            get
            {                
                if (this.xNeedsAdjusted())
                {
                    // the Optimizer thinks of X as being at the center for oval and rectangular cuts, but we want it to be the edge i.e the lower left bound
                    return Convert.ToString(Convert.ToDouble(X) + Convert.ToDouble(Length) / 2);
                }
                else
                {
                    return x;
                }
            }
            // The setter reverses the getter by storing value minus Length/2, so CutType and
            // Length must be set before AdjustedX or the offset is wrong or skipped. Setting "12"
            // with Length "4" stores X "10".
            set
            {

                if (this.xNeedsAdjusted())
                {
                    // the Optimizer thinks of X as being at the center for oval and rectangular cuts, but we want it to be the edge i.e the lower left bound
                    x = Convert.ToString(Convert.ToDouble(value) - Convert.ToDouble(Length) / 2);
                }
                else
                {
                    x = value;
                }
            }
        }

        protected bool xNeedsAdjusted() 
        {
            // Matching is exact and case-sensitive, so "oval" or "Rect" get no adjustment.
            return this.cutType == "OVAL" || this.cutType == "RECT";
        }

        public string Y
        {
            get { return y; }
            set { y = value; }
        }
        public string Angle
        {
            get { return angle; }
            set { angle = value; }
        }

        public string Bevel
        {
            get { return bevel; }
            set { bevel = value; }
        }

        public string Diameter
        {
            get { return diameter; }
            set { diameter = value; }
        }

        public string Length
        {
            get { return length; }
            set { length = value; }
        }

        public string Width
        {
            get { return width; }
            set { width = value; }
        }

        public int CutOperationID
        {
            get { return cutOperationID; }
            set { cutOperationID = value; }
        }

        public string State
        {
            get { return state; }
            set { state = value; }
        }

        public int Version
        {
            get { return version; }
            set { version = value; }
        }
	
        #endregion
    }

    [Serializable()]
    public class CutoperationCollection: bribeLioCollectionBase<Cutoperation> {}
}
