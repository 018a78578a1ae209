/*
 * xUnit tests that run HoaDonDienTu's create, print and delete calls against the invoice server
 * that InvoiceServerFixture starts, one server shared by every test in the class. Each test builds
 * its receipt with BienLai under a fresh Guid id, so invoices from different tests stay apart on
 * that server. The tests pin down how each call reports failure: TaoHoaDon puts it in the
 * ResultInvoice, XoaHoaDon throws WebException, and InHoaDon returns false.
 */
using System;
using System.Data;
using System.IO;
using System.Net;
using System.Text;
using Xunit;

namespace ServiceHoadon.Tests
{
    public class HoaDonDienTuTests : IClassFixture<InvoiceServerFixture>
    {
        private readonly InvoiceServerFixture api;
        private readonly HoaDonDienTu hoaDon = new HoaDonDienTu();

        public HoaDonDienTuTests(InvoiceServerFixture api)
        {
            this.api = api;
        }

        /// <summary>A tuition receipt row with two lines, as the fee module hands it over.</summary>
        private static DataRow BienLai(string id, string soTien, out DataTable dtBienLaiSub)
        {
            DataTable dt = new DataTable();
            foreach (string c in new[] { "ID_hoa_don_dien_tu", "userNameCreator", "ID_sv", "Ma_sv", "Noi_dung", "templateNo",
                                         "serialNo", "paymentMethod", "So_tien_chu", "So_tien", "Ho_ten", "Ten_lop" })
                dt.Columns.Add(c);
            // Columns added by name alone hold strings, so only Ngay_thu carries a real DateTime;
            // So_tien stays text, which lets a test pass a non-numeric amount.
            dt.Columns.Add("Ngay_thu", typeof(DateTime));
            // Values go in the same order as the columns above, ending with Ngay_thu.
            dt.Rows.Add(id, "admin", "7", "SV0007", "Thu học phí", "01GTKT0/001", "AA/20E", "TM", "Chín trăm nghìn đồng",
                        soTien, "Trần Thị Bình", "K61 KT", new DateTime(2020, 9, 15));
            dtBienLaiSub = new DataTable();
            foreach (string c in new[] { "ID_mon", "Ten_thu_chi", "So_tien_thuc_nop", "Don_gia", "So_tin_chi", "Ghi_chu" })
                dtBienLaiSub.Columns.Add(c);
            // The line amounts add up to the receipt total Tao uses: 600000 (300000 × 2 credits) +
            // 300000 (300000 × 1) = 900000.
            dtBienLaiSub.Rows.Add("MH01", "Học phí Kinh tế vi mô", "600000", "300000", "2", "");
            dtBienLaiSub.Rows.Add("MH02", "Học phí Triết học", "300000", "300000", "1", "");
            return dt.Rows[0];
        }

        private ResultInvoice Tao(string id)
        {
            // The fixed 900000 is what the print test looks for as "total 900000 VND".
            DataRow dr = BienLai(id, "900000", out DataTable sub);
            return hoaDon.TaoHoaDon(dr, sub, InvoiceServerFixture.UserName, InvoiceServerFixture.PassWord, api.Url);
        }

        [Fact]
        public void TaoHoaDon_CreatesInvoiceFromReceipt()
        {
            string id = Guid.NewGuid().ToString();
            ResultInvoice r = Tao(id);
            Assert.True(r.succeeded, r.message);
            // The created invoice keeps the id the receipt was sent with, which later print and
            // delete calls use.
            Assert.Equal(id, r.data.id);
            Assert.False(string.IsNullOrEmpty(r.data.invoiceNo));
        }

        [Fact]
        public void InHoaDon_SavesPrintFileOfTheInvoice()
        {
            ResultInvoice r = Tao(Guid.NewGuid().ToString());
            // A unique temp name keeps runs apart, and the finally block deletes the file even
            // when an assert fails.
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".pdf");
            try
            {
                Assert.True(hoaDon.InHoaDon(file, r.data.id, InvoiceServerFixture.UserName, InvoiceServerFixture.PassWord, api.Url));
                // The PDF bytes are read as ASCII only so the plain-text markers inside can be
                // searched.
                string text = Encoding.ASCII.GetString(File.ReadAllBytes(file));
                Assert.StartsWith("%PDF", text);
                Assert.Contains("Invoice " + r.data.invoiceNo, text);
                Assert.Contains("total 900000 VND", text);
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Fact]
        public void XoaHoaDon_DeletesInvoice_ThenItIsUnknown()
        {
            ResultInvoice r = Tao(Guid.NewGuid().ToString());
            ResultInvoice d = hoaDon.XoaHoaDon(r.data.id, InvoiceServerFixture.UserName, InvoiceServerFixture.PassWord, api.Url);
            Assert.True(d.succeeded, d.message);
            // Deleting the same id a second time throws, which shows the invoice is gone.
            Assert.Throws<WebException>(() => hoaDon.XoaHoaDon(r.data.id, InvoiceServerFixture.UserName, InvoiceServerFixture.PassWord, api.Url));
            // For an unknown invoice, printing returns false instead of throwing.
            Assert.False(hoaDon.InHoaDon(Path.GetTempFileName(), r.data.id, InvoiceServerFixture.UserName, InvoiceServerFixture.PassWord, api.Url));
        }

        [Fact]
        public void RefusedLogin_CreateReportsIt_DeleteThrows()
        {
            DataRow dr = BienLai(Guid.NewGuid().ToString(), "900000", out DataTable sub);
            ResultInvoice r = hoaDon.TaoHoaDon(dr, sub, InvoiceServerFixture.UserName, "sai-mat-khau", api.Url);
            Assert.False(r.succeeded);
            // The WebException status text, such as "(401) Unauthorized", reaches the result
            // message.
            Assert.Contains("(401)", r.message);
            Assert.Throws<WebException>(() => hoaDon.XoaHoaDon(dr["ID_hoa_don_dien_tu"].ToString(), InvoiceServerFixture.UserName, "sai-mat-khau", api.Url));
        }

        [Fact]
        public void TaoHoaDon_NonNumericAmount_FailsBeforeSending()
        {
            // "chín trăm" is words rather than digits, so the amount cannot be read as a number.
            DataRow dr = BienLai(Guid.NewGuid().ToString(), "chín trăm", out DataTable sub);
            ResultInvoice r = hoaDon.TaoHoaDon(dr, sub, InvoiceServerFixture.UserName, InvoiceServerFixture.PassWord, api.Url);
            Assert.False(r.succeeded);
            // Only the message prefix is checked; it marks this failure apart from the HTTP
            // refusal above.
            Assert.StartsWith(" Lỗi thông báo từ hệ thống tạo hóa đơn :", r.message);
        }
    }
}
