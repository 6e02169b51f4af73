// Stands in for the SDK's Intuit.Ipp.Security: signs each request with the OAuth2 access token.
namespace Intuit.Ipp.Security
{
    using System.Net;

    /// <summary>Adds "Authorization: Bearer {AccessToken}" to every request of a ServiceContext.</summary>
    public class OAuth2RequestValidator
    {
        public OAuth2RequestValidator(string accessToken)
        {
            AccessToken = accessToken;
        }

        public string AccessToken { get; private set; }

        internal void Authorize(WebRequest request)
        {
            request.Headers.Add("Authorization", "Bearer " + AccessToken);
        }
    }
}
