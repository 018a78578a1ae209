using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Data;
using System.Net;
using System.Text;

namespace ServiceHoadon
{
    public class ServicesHoadon
    {
        /// <summary>
        /// Base address. Each request appends a path that starts with '/' by plain string
        /// concatenation.
        /// </summary>
        public string url_address;
        /// <summary>
        /// Must run before the other calls, because they need the string in the returned
        /// data.token. It shares no token state with them.
        /// </summary>
        public TokenRes LayToken(  AuthUser user )
        {
            using (WebClient wc = new WebClient())
            {
                wc.Encoding = System.Text.Encoding.UTF8;
                wc.Headers[HttpRequestHeader.ContentType] = "application/json";
                // UploadString sends a POST with the JSON body. An HTTP error status throws
                // WebException rather than returning a TokenRes.
                return JsonConvert.DeserializeObject<TokenRes>(wc.UploadString(url_address + "/token",JsonConvert.SerializeObject(user)));
            }

        }

        public ResultInvoice TaoHoaDon(string token,Taohoadon thongtinhoadon)
        {
            using (WebClient wc = new WebClient())
            {
                wc.Encoding = System.Text.Encoding.UTF8;
                wc.Headers[HttpRequestHeader.ContentType] = "application/json";
                wc.Headers.Add("Authorization", "Bearer " + token);
                // Null properties, such as an unset invoiceExtraDetails, are still written as JSON
                // null under Newtonsoft's default settings.
                return JsonConvert.DeserializeObject<ResultInvoice>(wc.UploadString(url_address + "/api/invoice-api/create", JsonConvert.SerializeObject(thongtinhoadon)));
            }
        }

        public ResultInvoice XoaHoaDon(string token,string id)
        {
            // The id is appended to the path without escaping.
            WebRequest req = WebRequest.Create(url_address + "/api/invoice-api/delete/" + id);
            req.Method = "DELETE";              //Specify the method
            req.Headers.Add("Authorization", "Bearer " + token);
            // GetResponse throws WebException on an error status, so a failed delete reaches the
            // caller as an exception.
            using (HttpWebResponse resp = (HttpWebResponse)req.GetResponse())    //Process the resulting response
            {
                using (var streamReader = new System.IO.StreamReader(resp.GetResponseStream()))
                {
                    return JsonConvert.DeserializeObject<ResultInvoice>(streamReader.ReadToEnd());
                }
            }
        }

        public bool XuatFileHoaDon(string duongdan, string id,string token)
        {
            try
            {
                using (WebClient wc = new WebClient())
                {
                    wc.Encoding = System.Text.Encoding.UTF8;
                    wc.Headers[HttpRequestHeader.ContentType] = "application/json";
                    wc.Headers.Add("Authorization", "Bearer " + token);
                    List<String> listHoaDon = new List<string>();
                    listHoaDon.Add(id);
                    // The body is a JSON array holding just this id; for the id abc it is ["abc"].
                    // The raw response bytes become the file content as they are.
                    var result = new System.IO.MemoryStream(wc.UploadData(url_address + "/api/print/invoices-express/", System.Text.Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(listHoaDon))));
                    // FileMode.Create overwrites any existing file at duongdan.
                    var fileStream = new System.IO.FileStream(duongdan, System.IO.FileMode.Create, System.IO.FileAccess.Write);
                    result.WriteTo(fileStream);
                    fileStream.Close();
                }
                return true;
            }
            catch
            {
                // Network, HTTP status and file errors all end here as false, with no detail.
                return false;
            }

        }
    }
}
