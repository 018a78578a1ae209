/*
 * One extra field value for an invoice, listed in Taohoadon.invoiceExtraDetails.
 */
using System.Security.Policy;

namespace ServiceHoadon
{
    public class HoaDonMoRong
    {
        public string idInvoice { get; set; }
        public int idInvoiceField { get; set; }
        public string fieldValue { get; set; }
    }
}
