/*
 * Request body for invoice creation. ServicesHoadon.TaoHoaDon serializes it with Newtonsoft, using
 * the property names as JSON keys. Dates are preformatted strings and money totals are long.
 */
using System.Collections.Generic;

namespace ServiceHoadon
{
    public class Taohoadon
    {
        public string id { get; set; }
        public string userNameCreator { get; set; }
        public string idBuyer { get; set; }
        public string buyerCode { get; set; }
        public string idBuyerGroup { get; set; }
        public string buyerGroupName { get; set; }
        public string currency { get; set; }
        /// <summary>
        /// Text, not DateTime, so the caller fixes the exact format sent; HoaDonDienTu writes
        /// yyyy/MM/dd.
        /// </summary>
        public string invoiceDate { get; set; }
        public string note { get; set; }
        public string templateNo { get; set; }
        public string serialNo { get; set; }
        public string invoiceTypeCode { get; set; }
        public double exchangeRate { get; set; }
        public string paymentMethod { get; set; }
        public string paymentDate { get; set; }
        public string paymentAmountWords { get; set; }
        /// <summary>
        /// Nothing here derives these totals from invoiceDetails. The code that fills them must
        /// keep them consistent with the line items; HoaDonDienTu sets totalAmount and
        /// totalPaymentAmount to the same value.
        /// </summary>
        public long totalAmount { get; set; }
        public long totalVatAmount { get; set; }
        public long totalPaymentAmount { get; set; }
        public long totalDiscountAmount { get; set; }
        public string buyerGroupCode { get; set; }
        public string buyerEmail { get; set; }
        public string buyerFullName { get; set; }
        public string buyerLegalName { get; set; }
        public string buyerTaxCode { get; set; }
        public string buyerAddressLine { get; set; }
        public string buyerPostalCode { get; set; }
        public string buyerDistrictName { get; set; }
        public string buyerCityName { get; set; }
        public string buyerCountryCode { get; set; }
        public string buyerPhoneNumber { get; set; }
        public string buyerFaxNumber { get; set; }
        public string buyerBankName { get; set; }
        public string buyerBankAccount { get; set; }
        public List<ChiTietHoaDon> invoiceDetails { get; set; }
        /// <summary>
        /// HoaDonDienTu.TaoHoaDon leaves this unset, so it is sent as null.
        /// </summary>
        public List<HoaDonMoRong> invoiceExtraDetails { get; set; }
    }
}
