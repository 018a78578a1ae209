/*
 * Response shapes read from the service. TokenRes comes from the token call, with the bearer
 * string in data.token; ResultInvoice comes from the create and delete calls.
 */
using System;

namespace ServiceHoadon
{
    public class TokenRes
    {
        public bool succeeded { get; set; }
        public int code { get; set; }
        public string message { get; set; }
        public ItemToken data { get; set; }

    }
    public class ItemToken
    {
        public string token { get; set; }
        public DateTime expireOn { get; set; }
        public string validFor { get; set; }
    }

    public class ResultInvoice
    {
        public HoaDonRes data { get; set; }
        public bool succeeded { get; set; }
        public int  code { get; set; }
        public string message { get; set; }
    }
}
