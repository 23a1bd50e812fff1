/*
 * Holds a root product ID and a product label; instances come only from GetInstance, since the
 * constructor is private.
 */
namespace MimeRia.Infrastructure.JalriTo
{
	public class ProductInfor
	{

        private string rootID;
        private string pl;
		private ProductInfor()
		{
		}

        public static ProductInfor GetInstance()
        {
            return new ProductInfor();
        }

        public string RootProductID
        {
            get { return rootID; }
            set { rootID = value; }
        }

        public string ProductLabel
        {
            get { return pl; }
            set { pl = value; }
        }
	}
}
