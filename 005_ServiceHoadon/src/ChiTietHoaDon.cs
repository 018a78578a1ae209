/*
 * One invoice line item, sent as an element of Taohoadon.invoiceDetails in the create request.
 * Newtonsoft uses these property names as written for the JSON keys.
 */
namespace ServiceHoadon
{
    public class ChiTietHoaDon
    {
        public string unitName { get; set; }
        public string idProduct { get; set; }
        /// <summary>
        /// Money amounts are whole numbers (long); discounts and quantity are double and can be
        /// fractional.
        /// </summary>
        public double discountAmount { get; set; }
        public double discountPercent { get; set; }
        public long paymentAmount { get; set; }
        public string productId { get; set; }
        public string productName { get; set; }
        public string idUnit { get; set; }
        public long unitPrice { get; set; }
        public double quantity { get; set; }
        public long amount { get; set; }
        public int vatPercent { get; set; }
        public long vatAmount { get; set; }
        public string note { get; set; }
    }
}
