/*
 * Holds the identifying and size properties of one product: id, description, SKU, depth and width,
 * as plain get/set pairs with no logic.
 */
using System;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    [Serializable]
    public class ProductProperties : bribeLioBusinessEntityBase
    {
        private string productId;
        private string productDescription;
        private string productSKU;
        /// <summary>
        /// Depth and width are doubles with no unit stored alongside them, unlike Product, which
        /// carries a UOM string.
        /// </summary>
        private double productDepth;
        private double productWidth;

        public string ProductSKU
        {
            get { return productSKU; }
            set { productSKU = value; }
        }

        public string ProductDescription
        {
            get { return productDescription; }
            set { productDescription = value; }
        }

        public string ProductId
        {
            get { return productId; }
            set { productId = value; }
        }

        public double ProductDepth
        {
            get { return productDepth; }
            set { productDepth = value; }
        }

        public double ProductWidth
        {
            get { return productWidth; }
            set { productWidth = value; }
        }
     

    }

}
