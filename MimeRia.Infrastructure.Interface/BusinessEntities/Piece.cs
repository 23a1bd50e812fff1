/*
 * Plain data holder for a piece that adds a plot label, a length and a cut order to PSJBase.
 * Unlike in PMDItem, the cut order here is an int and the length a double.
 */
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class Piece : PSJBase
    {
        private string plotLabel;
        private double lenth;
        private int cutOrder;

        public string PlotLabel
        {
            set { plotLabel = value; }
            get { return plotLabel; }
        }
        public double Lenth
        {
            set { lenth = value; }
            get { return lenth; }

        }

        public int CutOrder
        {
            set { cutOrder = value; }
            get { return cutOrder; }

        }


    }
}
