/*
 * Invoice data returned in ResultInvoice.data. Newtonsoft matches incoming JSON keys to these
 * names case-insensitively.
 */
namespace ServiceHoadon
{
        public class HoaDonRes
        {
            public string idErp { get; set; }
            public string idTransaction { get; set; }
            public string id { get; set; }
            public string invoiceNo { get; set; }
            public string InvoiceStatus { get; set; }
            public string signStatus { get; set; }
        }
   
}
