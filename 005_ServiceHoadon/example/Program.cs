/*
 * Fills a one-row receipt table and a detail table in memory, then passes them with the
 * command-line credentials and URL to HoaDonDienTu. The id returned by TaoHoaDon is the key for
 * the later InHoaDon and XoaHoaDon calls. The exit code is 2 when fewer than three arguments are
 * given, 1 when any call fails, and 0 only when printing and deletion both succeed.
 */
using System;
using System.Data;
using ServiceHoadon;

namespace HoaDonExample
{
    /// <summary>
    /// Issues one e-invoice for a tuition receipt, saves its print file and deletes it again.
    /// Usage: HoaDonExample.exe url userName password [print file]
    /// </summary>
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length < 3)
            {
                Console.WriteLine("HoaDonExample.exe url userName password [print file]");
                return 2;
            }
            string url = args[0], userName = args[1], password = args[2];
            // Without a fourth argument the print file is hoadon.pdf in the current directory.
            string printFile = args.Length > 3 ? args[3] : "hoadon.pdf";

            // The receipt (bien lai) and its lines, with the columns HoaDonDienTu reads.
            DataTable dtBienLai = new DataTable();
            foreach (string c in new[] { "ID_hoa_don_dien_tu", "userNameCreator", "ID_sv", "Ma_sv", "Noi_dung", "templateNo",
                                         "serialNo", "paymentMethod", "So_tien_chu", "So_tien", "Ho_ten", "Ten_lop" })
                dtBienLai.Columns.Add(c);
            // Only Ngay_thu is typed; the other columns take the default string type, so amounts
            // such as So_tien are held as text.
            dtBienLai.Columns.Add("Ngay_thu", typeof(DateTime));
            DataRow drBienLai = dtBienLai.NewRow();
            drBienLai["ID_hoa_don_dien_tu"] = Guid.NewGuid().ToString();
            drBienLai["userNameCreator"] = "admin";
            drBienLai["ID_sv"] = "1024";
            drBienLai["Ma_sv"] = "SV001024";
            drBienLai["Ngay_thu"] = new DateTime(2020, 9, 15);
            drBienLai["Noi_dung"] = "Thu học phí học kỳ 1";
            drBienLai["templateNo"] = "01GTKT0/001";
            drBienLai["serialNo"] = "AA/20E";
            drBienLai["paymentMethod"] = "TM/CK";
            drBienLai["So_tien_chu"] = "Một triệu năm trăm nghìn đồng";
            drBienLai["So_tien"] = "1500000";
            drBienLai["Ho_ten"] = "Nguyễn Văn An";
            drBienLai["Ten_lop"] = "K60 CNTT";
            dtBienLai.Rows.Add(drBienLai);

            DataTable dtBienLaiSub = new DataTable();
            foreach (string c in new[] { "ID_mon", "Ten_thu_chi", "So_tien_thuc_nop", "Don_gia", "So_tin_chi", "Ghi_chu" })
                dtBienLaiSub.Columns.Add(c);
            // Row values follow the column order above: 300000 × 3 = 900000 and 300000 × 2 =
            // 600000, which together make the 1500000 in So_tien.
            dtBienLaiSub.Rows.Add("101", "Học phí Toán cao cấp", "900000", "300000", "3", "");
            dtBienLaiSub.Rows.Add("102", "Học phí Tin học đại cương", "600000", "300000", "2", "");

            HoaDonDienTu hoaDon = new HoaDonDienTu();
            ResultInvoice created = hoaDon.TaoHoaDon(drBienLai, dtBienLaiSub, userName, password, url);
            Console.WriteLine("TaoHoaDon: " + created.succeeded + " " + created.message);
            // Returning here means created.data is read only after a successful creation.
            if (!created.succeeded) return 1;
            Console.WriteLine("  id " + created.data.id + ", số hóa đơn " + created.data.invoiceNo);

            bool printed = hoaDon.InHoaDon(printFile, created.data.id, userName, password, url);
            Console.WriteLine("InHoaDon: " + printed + " -> " + printFile);

            // Deletion runs whatever InHoaDon returned, so the created invoice is removed even
            // when printing failed.
            ResultInvoice deleted = hoaDon.XoaHoaDon(created.data.id, userName, password, url);
            Console.WriteLine("XoaHoaDon: " + deleted.succeeded + " " + deleted.message);
            return printed && deleted.succeeded ? 0 : 1;
        }
    }
}
