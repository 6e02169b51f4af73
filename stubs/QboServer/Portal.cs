// Part of the QboServer stand-in: the sign-in side of the online accounting service (discovery
// document, token endpoint, and the portal page that the sign-in dialog opens).
// The portal does not ask who signs in: it creates a new company seeded from the sample company,
// issues a token pair for the client id and secret it was given, and ends at OAuth2Complete.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Xml.Linq;
using Newtonsoft.Json.Linq;

namespace QboServer
{
    public static class Portal
    {
        public static Response Discovery(Request r)
        {
            // Only these fields are listed; the real discovery document also names further
            // endpoints such as userinfo and revocation and the signing keys, and it lists the
            // authorization_code grant.
            var doc = new JObject
            {
                ["issuer"] = r.BaseUrl,
                ["authorization_endpoint"] = r.BaseUrl + "/OAuth2/OAuth2Init",
                ["token_endpoint"] = r.BaseUrl + "/oauth2/v1/tokens/bearer",
                ["response_types_supported"] = new JArray("code"),
                ["grant_types_supported"] = new JArray("refresh_token"),
            };
            return Json(200, doc);
        }

        /// <summary>GET ...OAuth2Init?clientid=..&amp;clientsecret=..&amp;isSandbox=..</summary>
        public static Response SignIn(Request r)
        {
            string complete = r.BaseUrl + r.Path.Substring(0, r.Path.Length - "OAuth2Init".Length) + "OAuth2Complete";
            r.Query.TryGetValue("clientid", out string clientId);
            r.Query.TryGetValue("clientsecret", out string clientSecret);
            var response = new Response(302, "text/html; charset=utf-8", "");
            if (string.IsNullOrEmpty(clientId))
            {
                response.Headers["Location"] = complete + "?error=invalid_client";
                return response;
            }
            // Each sign-in makes a brand new company and puts the tokens straight into the
            // redirect, unlike the real service, which lets the user choose an existing company
            // and redirects with an authorization code that is then exchanged at the token
            // endpoint.
            string realm = Companies.Create();
            XElement grant = Tokens.NewGrant(realm, clientId, clientSecret ?? "");
            response.Headers["Location"] = string.Format("{0}?RealmId={1}&accessToken={2}&refreshToken={3}",
                complete, realm, Tokens.NewAccess(grant), Tokens.NewRefresh(grant));
            Tokens.Save();
            return response;
        }

        /// <summary>The page the portal ends at: 200 only for a token pair it issued.</summary>
        public static Response Complete(Request r)
        {
            r.Query.TryGetValue("RealmId", out string realm);
            r.Query.TryGetValue("accessToken", out string access);
            if (realm == null || access == null || Tokens.RealmOf(access) != realm)
                return Page(400, "Authorization failed", "The application was not connected to a company.");
            string name = (string)Companies.Get(realm).Root.Element(Api.Ns + "CompanyInfo")?.Element(Api.Ns + "CompanyName");
            return Page(200, "Connected", "The application is now connected to " + name + " (company " + realm + ").");
        }

        /// <summary>POST grant_type=refresh_token&amp;refresh_token=.. with HTTP Basic client id:secret.</summary>
        public static Response Token(Request r)
        {
            var form = Request.ParseForm(r.Body, new System.Collections.Generic.Dictionary<string, string>());
            form.TryGetValue("grant_type", out string grantType);
            // Only the refresh_token grant is accepted here; the real token endpoint also takes
            // authorization_code.
            if (grantType != "refresh_token")
                return Json(400, new JObject { ["error"] = "unsupported_grant_type" });
            form.TryGetValue("refresh_token", out string refresh);
            XElement grant = Tokens.GrantOf(refresh, "Refresh");
            if (grant == null)
                return Json(400, new JObject { ["error"] = "invalid_grant" });
            if (!ClientMatches(r, grant))
                return Json(401, new JObject { ["error"] = "invalid_client" });
            // This answer holds just the two tokens; the real endpoint also returns token_type and
            // the lifetimes of both tokens.
            var answer = new JObject
            {
                ["access_token"] = Tokens.NewAccess(grant),
                ["refresh_token"] = Tokens.NewRefresh(grant),
            };
            Tokens.Save();
            return Json(200, answer);
        }

        private static bool ClientMatches(Request r, XElement grant)
        {
            string auth = r.Header("Authorization") ?? "";
            if (!auth.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase)) return false;
            string pair;
            try { pair = Encoding.UTF8.GetString(Convert.FromBase64String(auth.Substring(6).Trim())); }
            catch (FormatException) { return false; }
            return pair == (string)grant.Attribute("client") + ":" + (string)grant.Attribute("secret");
        }

        private static Response Json(int status, JObject body) =>
            new Response(status, "application/json; charset=utf-8", body.ToString(Newtonsoft.Json.Formatting.None));

        private static Response Page(int status, string title, string text) =>
            new Response(status, "text/html; charset=utf-8", string.Format(
                "<html><head><title>{0}</title></head><body><h1>{0}</h1><p>{1}</p></body></html>",
                WebUtility.HtmlEncode(title), WebUtility.HtmlEncode(text)));
    }

    /// <summary>
    /// Token grants, kept in Tokens.xml in the data folder:
    /// &lt;Grant realm client secret&gt;&lt;Access token expires/&gt;&lt;Refresh token/&gt;&lt;/Grant&gt;.
    /// A refresh adds a new access and refresh token to the grant.
    /// </summary>
    public static class Tokens
    {
        private static XDocument _doc;

        private static string FilePath => Path.Combine(Program.DataFolder, "Tokens.xml");

        private static XElement Root
        {
            get
            {
                if (_doc == null)
                    _doc = File.Exists(FilePath) ? XDocument.Load(FilePath) : new XDocument(new XElement("Grants"));
                return _doc.Root;
            }
        }

        public static void Save() => _doc?.Save(FilePath);

        public static XElement NewGrant(string realm, string clientId, string clientSecret)
        {
            var grant = new XElement("Grant", new XAttribute("realm", realm),
                new XAttribute("client", clientId), new XAttribute("secret", clientSecret));
            Root.Add(grant);
            return grant;
        }

        public static string NewAccess(XElement grant)
        {
            string token = Random(32);
            grant.Add(new XElement("Access", new XAttribute("token", token),
                new XAttribute("expires", DateTime.UtcNow.AddSeconds(Program.TokenLifetime))));
            return token;
        }

        /// <summary>
        /// Refresh tokens get no expiry here, unlike the real service, where refresh tokens expire.
        /// </summary>
        public static string NewRefresh(XElement grant)
        {
            string token = Random(24);
            grant.Add(new XElement("Refresh", new XAttribute("token", token)));
            return token;
        }

        public static XElement GrantOf(string token, string kind)
        {
            if (string.IsNullOrEmpty(token)) return null;
            return Root.Elements("Grant").FirstOrDefault(g => g.Elements(kind).Any(t => (string)t.Attribute("token") == token));
        }

        /// <summary>The realm an unexpired access token opens, else null.</summary>
        public static string RealmOf(string accessToken)
        {
            XElement grant = GrantOf(accessToken, "Access");
            XElement access = grant?.Elements("Access").First(t => (string)t.Attribute("token") == accessToken);
            if (access == null || (DateTime)access.Attribute("expires") < DateTime.UtcNow) return null;
            return (string)grant.Attribute("realm");
        }

        private static string Random(int bytes)
        {
            var data = new byte[bytes];
            using (var rng = RandomNumberGenerator.Create()) rng.GetBytes(data);
            return string.Concat(data.Select(b => b.ToString("x2")));
        }
    }
}
