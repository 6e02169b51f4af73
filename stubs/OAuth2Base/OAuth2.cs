// Stand-in for the OAuth2Base sign-in helper library (class OAuth2Base.OAuth2) that the online
// provider uses to refresh its OAuth 2.0 tokens. Written from its caller (003 QboProvider): it
// reads the OpenID discovery document named by the discovery URI and talks to the token endpoint
// listed there.
using System;
using System.IO;
using System.Net;
using System.Text;
using log4net;
using Newtonsoft.Json.Linq;

namespace OAuth2Base
{
    public class OAuth2
    {
        private readonly ILog _log;
        private readonly string _discoveryUri;
        private string _tokenEndpoint;

        public OAuth2(ILog log, string discoveryUri, string clientId, string clientSecret)
        {
            _log = log ?? LogManager.GetLogger(typeof(OAuth2));
            _discoveryUri = discoveryUri;
        }

        /// <summary>
        /// Trades the refresh token for a new access token (and the refresh token the service
        /// hands back). Returns false, leaving both values as they were, when the service refuses.
        /// </summary>
        public bool PerformRefreshToken(string clientId, string clientSecret, ref string refreshToken, ref string accessToken)
        {
            try
            {
                Discover();
                JObject answer = Post(_tokenEndpoint, clientId, clientSecret,
                    "grant_type=refresh_token&refresh_token=" + Uri.EscapeDataString(refreshToken ?? ""));
                string newAccess = (string)answer["access_token"];
                if (string.IsNullOrEmpty(newAccess)) return false;
                accessToken = newAccess;
                string newRefresh = (string)answer["refresh_token"];
                if (!string.IsNullOrEmpty(newRefresh)) refreshToken = newRefresh;
                _log.Debug("OAuth2 token refreshed.");
                return true;
            }
            catch (Exception ex)
            {
                _log.Error("OAuth2 refresh failed: " + Describe(ex), ex);
                return false;
            }
        }

        private void Discover()
        {
            if (_tokenEndpoint != null) return;
            var request = (HttpWebRequest)WebRequest.Create(_discoveryUri);
            request.Method = "GET";
            request.Accept = "application/json";
            JObject doc = Read(request);
            _tokenEndpoint = (string)doc["token_endpoint"];
            if (string.IsNullOrEmpty(_tokenEndpoint))
                throw new InvalidOperationException("The discovery document names no token_endpoint.");
        }

        private static JObject Post(string url, string clientId, string clientSecret, string form)
        {
            var request = (HttpWebRequest)WebRequest.Create(url);
            request.Method = "POST";
            request.Accept = "application/json";
            request.ContentType = "application/x-www-form-urlencoded";
            request.Headers[HttpRequestHeader.Authorization] = "Basic " +
                Convert.ToBase64String(Encoding.UTF8.GetBytes(clientId + ":" + clientSecret));
            byte[] body = Encoding.UTF8.GetBytes(form);
            request.ContentLength = body.Length;
            using (Stream s = request.GetRequestStream()) s.Write(body, 0, body.Length);
            return Read(request);
        }

        private static JObject Read(HttpWebRequest request)
        {
            using (var response = (HttpWebResponse)request.GetResponse())
            using (var reader = new StreamReader(response.GetResponseStream()))
            {
                string text = reader.ReadToEnd();
                return string.IsNullOrWhiteSpace(text) ? new JObject() : JObject.Parse(text);
            }
        }

        private static string Describe(Exception ex)
        {
            var web = ex as WebException;
            if (web?.Response == null) return ex.Message;
            using (var reader = new StreamReader(web.Response.GetResponseStream()))
                return ex.Message + " " + reader.ReadToEnd();
        }
    }
}
