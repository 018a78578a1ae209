using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.Data;

namespace ServiceHoadon
{
    public class HoaDonDienTu
    {
        /// <summary>
        /// Signs in anew on every call; returns false only when the download or file write fails,
        /// since sign-in errors throw to the caller.
        /// </summary>
        public bool InHoaDon(string duongdan, string id, string UserName, string PassWorld,string Url_address)
        {
            ServicesHoadon services = new ServicesHoadon();
            services.url_address = Url_address;
            // If the token response has no data, token.data is null and this throws a
            // NullReferenceException.
            TokenRes token = services.LayToken(new AuthUser() { password = PassWorld, userName = UserName });
           return services.XuatFileHoaDon(duongdan, id, token.data.token);
        }

        /// <summary>
        /// duongdan is not used; the overload taking id_delete does the same request.
        /// </summary>
        public ResultInvoice XoaHoaDon(string duongdan, string id, string UserName, string PassWorld, string Url_address)
        {
            ServicesHoadon services = new ServicesHoadon();
            services.url_address = Url_address;
            TokenRes token = services.LayToken(new AuthUser() { password = PassWorld, userName = UserName });
            return services.XoaHoaDon(token.data.token, id);
        }


        /// <summary>
        /// Builds one invoice from a receipt row and its line rows, then signs in and submits it.
        /// Any exception, including a rejected sign-in, comes back as a ResultInvoice whose message
        /// starts with the JSON built so far.
        /// </summary>
        public ResultInvoice TaoHoaDon(DataRow drBienLai, DataTable dtBienLaiSub, string UserName, string PassWorld, string Url_address)
        {

            string strjonString = "";
            try
            {

                Taohoadon taohoadon = new Taohoadon();
                taohoadon.id = drBienLai["ID_hoa_don_dien_tu"].ToString();
                taohoadon.userNameCreator = drBienLai["userNameCreator"].ToString();
                taohoadon.idBuyer = drBienLai["ID_sv"].ToString();
                taohoadon.buyerCode = drBienLai["Ma_sv"].ToString();
                taohoadon.idBuyerGroup = "";
                taohoadon.buyerGroupName = "";
                taohoadon.currency = "VND";
                // Parsed with the current culture, so the stored date text must match it; the
                // service gets yyyy/MM/dd, e.g. 2020/09/15.
                taohoadon.invoiceDate =DateTime.Parse(drBienLai["Ngay_thu"].ToString()).ToString("yyyy/MM/dd");
                taohoadon.note = drBienLai["Noi_dung"].ToString();
                taohoadon.templateNo = drBienLai["templateNo"].ToString();//Mẫu số hóa đơn theo quy định thông tư số 39/2014/TT-BTC
                taohoadon.serialNo = drBienLai["serialNo"].ToString(); //kí hiệu mẫu hóa đơn
                taohoadon.invoiceTypeCode = "02GTTT";//Loại hóa đơn xuất từ loại nghiệp vụ nào
                taohoadon.exchangeRate = 1; //Tỷ giá tiền VNĐ
                taohoadon.paymentMethod = drBienLai["paymentMethod"].ToString();//Phương thức thanh toán
                taohoadon.paymentDate = DateTime.Parse(drBienLai["Ngay_thu"].ToString()).ToString("yyyy/MM/dd"); //Ngày thanh toán
                taohoadon.paymentAmountWords = drBienLai["So_tien_chu"].ToString();
                // int.Parse caps So_tien at 2,147,483,647 even though the field is long; larger or
                // decimal amounts throw and fall into the catch.
                taohoadon.totalAmount = int.Parse(drBienLai["So_tien"].ToString());// Tổng Thanh toán chưa thuế
                // Tuition is issued without tax, so the total with tax equals the total before it.
                taohoadon.totalVatAmount = 0;// Tổng số thuế
                taohoadon.totalPaymentAmount = int.Parse(drBienLai["So_tien"].ToString());//Tổng số tiền thanh toán
                taohoadon.totalDiscountAmount = 0;// Tổng số tiền chiết khấu
                taohoadon.buyerGroupCode = "";//Mã nhóm người mua
                taohoadon.buyerEmail = "";//Email người mua hàng
                taohoadon.buyerFullName = drBienLai["Ho_ten"].ToString();//Họ tên người mua hàng
                taohoadon.buyerLegalName = drBienLai["Ho_ten"].ToString();//Tên pháp lý người mua hàng
                taohoadon.buyerTaxCode = "";//Mã số thuế
                taohoadon.buyerAddressLine = drBienLai["Ten_lop"].ToString();//Địa chỉ người mua hàng
                taohoadon.buyerPostalCode = "";//Postal code
                taohoadon.buyerDistrictName = "";//Quận huyện
                taohoadon.buyerCityName = "";//Tên thành phố
                // Fixed buyer contact and bank values are sent for every student, because the
                // receipt row holds none of them.
                taohoadon.buyerCountryCode = "Hà Nội";// Tên nước
                taohoadon.buyerPhoneNumber = "0900000000";//Số điện thoại người mua
                taohoadon.buyerFaxNumber = "0900000001";//Số fax người mua
                taohoadon.buyerBankName = "Techcombank";//Tên ngân hàng người mua
                taohoadon.buyerBankAccount = "0000000000";
                taohoadon.invoiceDetails = new List<ChiTietHoaDon>();
                // An empty line table still submits an invoice with an empty detail list.
                for (int i = 0; i <= dtBienLaiSub.Rows.Count - 1; i++)
                {
                    ChiTietHoaDon chiTietHoaDon = new ChiTietHoaDon();
                    chiTietHoaDon.unitName = "tín chỉ";// Tên đơn vị tính
                    chiTietHoaDon.idProduct = dtBienLaiSub.Rows[i]["ID_mon"].ToString();
                    chiTietHoaDon.discountAmount = 0;//Số số tiền đượ chiết khấu
                    chiTietHoaDon.discountPercent = 0;// Chiết khấu theo phần trăm
                    // paymentAmount and amount both come from So_tien_thuc_nop, so a line carries
                    // no tax or discount; non-numeric text throws and the whole invoice is
                    // reported as failed.
                    chiTietHoaDon.paymentAmount = long.Parse(dtBienLaiSub.Rows[i]["So_tien_thuc_nop"].ToString());//Số tiền thanh toán
                    chiTietHoaDon.productId = dtBienLaiSub.Rows[i]["ID_mon"].ToString();//Id sản phẩm tối đa 36 kí tự
                    chiTietHoaDon.productName = dtBienLaiSub.Rows[i]["Ten_thu_chi"].ToString();// Tên sản phẩm khác tên unit
                    chiTietHoaDon.idUnit = "tcc";//Mã Đơn vị tính tin chỉ
                    chiTietHoaDon.unitPrice = long.Parse(dtBienLaiSub.Rows[i]["Don_gia"].ToString());//Đơn giá theo tín chỉ
                    chiTietHoaDon.quantity = double.Parse(dtBienLaiSub.Rows[i]["So_tin_chi"].ToString());//Số lượng Tính bằng số lượng thực thu
                    chiTietHoaDon.amount = long.Parse(dtBienLaiSub.Rows[i]["So_tien_thuc_nop"].ToString());// Số tiền Bằng số tiền thực nộp
                    chiTietHoaDon.vatPercent = 0;// Thuế phần trăm
                    chiTietHoaDon.vatAmount = 0;//Không xuất thuế nên số tiền thuế vẫn bằng 0
                    chiTietHoaDon.note = dtBienLaiSub.Rows[i]["Ghi_chu"].ToString();
                    taohoadon.invoiceDetails.Add(chiTietHoaDon);

                }
                // Serialized only so the catch block can report the payload; the service call
                // serializes the object again itself.
                JObject jsonHoaDon = (JObject)JToken.FromObject(taohoadon);
                strjonString = jsonHoaDon.ToString();
                ServicesHoadon services = new ServicesHoadon();
                services.url_address = Url_address;

                // Sign-in happens after the payload is built, so bad receipt data fails before any
                // network call.
                TokenRes token = services.LayToken(new AuthUser() { password = PassWorld, userName = UserName });

                return services.TaoHoaDon(token.data.token, taohoadon);

            }
            catch (Exception ex)
            {
                ResultInvoice lg = new ResultInvoice();
                // strjonString is still empty if the failure happened while the fields were being
                // read.
                lg.message = strjonString + " Lỗi thông báo từ hệ thống tạo hóa đơn :" + ex.Message;
                return lg;
            }


        }


        /// <summary>
        /// Deletes by invoice id with a fresh token; HTTP errors throw a WebException to the
        /// caller.
        /// </summary>
        public ResultInvoice XoaHoaDon(string id_delete, string UserName, string PassWorld, string Url_address)
        {
            ServicesHoadon services = new ServicesHoadon();
            services.url_address = Url_address;
            TokenRes token = services.LayToken(new AuthUser() { password = PassWorld, userName = UserName });
            return services.XoaHoaDon(token.data.token, id_delete);
        }



    }
}
