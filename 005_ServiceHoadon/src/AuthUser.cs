/*
 * Login credentials that LayToken serializes as JSON for the token request.
 */
namespace ServiceHoadon
{
    public class AuthUser
    {

        public string userName { get; set; }
        public string password { get; set; }
    }
}
