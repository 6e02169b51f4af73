// Stand-in for the online accounting service (its v3 company API) and its OAuth 2.0 sign-in
// portal, which the online provider (003 QboProvider, through the Intuit.Ipp, OAuth2Base and
// EO.WebBrowser stand-ins) talks to. One small HTTPS server on 127.0.0.1:
//   QboServer.exe --port 8443 --data <folder> [--cert qboserver.pfx] [--cert-password pw]
//                 [--sample SampleCompany.xml] [--token-lifetime 3600]
// --port 0 picks a free port. The first line written is "QboServer listening on https://127.0.0.1:<port>/".
// Companies (one XML file per realm) and tokens are kept in the data folder.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Security;
using System.Net.Sockets;
using System.Security.Authentication;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Threading;

namespace QboServer
{
    public class Request
    {
        public string Method, Path, Host;
        public Dictionary<string, string> Query = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        public Dictionary<string, string> Headers = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        public string Body = "";
        public string BaseUrl => "https://" + Host;

        public string Header(string name) => Headers.TryGetValue(name, out string v) ? v : null;

        /// <summary>Parses a query string or form body ("a=1&&b=2" too).</summary>
        public static Dictionary<string, string> ParseForm(string text, Dictionary<string, string> into)
        {
            foreach (string pair in (text ?? "").Split('&'))
            {
                if (pair.Length == 0) continue;
                int eq = pair.IndexOf('=');
                string key = eq < 0 ? pair : pair.Substring(0, eq);
                into[Decode(key)] = eq < 0 ? "" : Decode(pair.Substring(eq + 1));
            }
            return into;
        }

        private static string Decode(string s) => Uri.UnescapeDataString(s.Replace('+', ' '));
    }

    public class Response
    {
        public int Status = 200;
        public string ContentType = "application/xml; charset=utf-8";
        public string Body = "";
        public Dictionary<string, string> Headers = new Dictionary<string, string>();

        public Response() { }
        public Response(int status, string contentType, string body)
        {
            Status = status; ContentType = contentType; Body = body;
        }
    }

    public static class Program
    {
        public static string DataFolder;
        public static string SampleFile;
        public static int TokenLifetime = 3600;
        private static readonly object Gate = new object();

        public static int Main(string[] args)
        {
            int port = 8443;
            string cert = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "qboserver.pfx");
            string password = "qboserver";
            DataFolder = Path.Combine(Path.GetTempPath(), "qboserver-data");
            SampleFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleCompany.xml");
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                switch (args[i])
                {
                    case "--port": port = int.Parse(args[i + 1]); break;
                    case "--data": DataFolder = Path.GetFullPath(args[i + 1]); break;
                    case "--cert": cert = args[i + 1]; break;
                    case "--cert-password": password = args[i + 1]; break;
                    case "--sample": SampleFile = Path.GetFullPath(args[i + 1]); break;
                    case "--token-lifetime": TokenLifetime = int.Parse(args[i + 1]); break;
                    default: Console.Error.WriteLine("Unknown option " + args[i]); return 2;
                }
            }
            Directory.CreateDirectory(DataFolder);
            var certificate = new X509Certificate2(cert, password);
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            port = ((IPEndPoint)listener.LocalEndpoint).Port;
            Console.WriteLine("QboServer listening on https://127.0.0.1:{0}/ (data {1})", port, DataFolder);
            Console.Out.Flush();
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                new Thread(() => Serve(client, certificate)) { IsBackground = true }.Start();
            }
        }

        private static void Serve(TcpClient client, X509Certificate2 certificate)
        {
            using (client)
            using (var ssl = new SslStream(client.GetStream(), false))
            {
                try
                {
                    ssl.AuthenticateAsServer(certificate, false, SslProtocols.Tls12, false);
                    Request request = ReadRequest(ssl);
                    if (request == null) return;
                    Response response;
                    // All requests, for every company, are handled one at a time under this single
                    // lock, where the real service serves requests concurrently.
                    lock (Gate)
                    {
                        try { response = Route(request); }
                        catch (Exception ex)
                        {
                            response = Api.Fault(500, "SystemFault", "10000", "An application error has occurred while processing your request", ex.Message);
                        }
                    }
                    Console.WriteLine("{0} {1} -> {2}", request.Method, request.Path, response.Status);
                    WriteResponse(ssl, response);
                }
                catch (Exception ex)
                {
                    Console.Error.WriteLine("Connection dropped: " + ex.Message);
                }
            }
        }

        private static Response Route(Request r)
        {
            string path = r.Path;
            if (path.StartsWith("/.well-known/", StringComparison.OrdinalIgnoreCase) && r.Method == "GET")
                return Portal.Discovery(r);
            if (path.EndsWith("/tokens/bearer", StringComparison.OrdinalIgnoreCase) && r.Method == "POST")
                return Portal.Token(r);
            if (path.EndsWith("/OAuth2Init", StringComparison.OrdinalIgnoreCase))
                return Portal.SignIn(r);
            if (path.EndsWith("/OAuth2Complete", StringComparison.OrdinalIgnoreCase))
                return Portal.Complete(r);
            if (path.StartsWith("/v3/company/", StringComparison.OrdinalIgnoreCase))
                return Api.Handle(r);
            return new Response(404, "text/plain", "Not found: " + path);
        }

        private static Request ReadRequest(Stream s)
        {
            string line = ReadLine(s);
            if (string.IsNullOrEmpty(line)) return null;
            string[] parts = line.Split(' ');
            var r = new Request { Method = parts[0].ToUpperInvariant() };
            string target = parts.Length > 1 ? parts[1] : "/";
            int q = target.IndexOf('?');
            r.Path = Uri.UnescapeDataString(q < 0 ? target : target.Substring(0, q));
            if (q >= 0) Request.ParseForm(target.Substring(q + 1), r.Query);
            while (!string.IsNullOrEmpty(line = ReadLine(s)))
            {
                int colon = line.IndexOf(':');
                if (colon > 0) r.Headers[line.Substring(0, colon).Trim()] = line.Substring(colon + 1).Trim();
            }
            r.Host = r.Header("Host") ?? "127.0.0.1";
            if (string.Equals(r.Header("Expect"), "100-continue", StringComparison.OrdinalIgnoreCase))
            {
                byte[] cont = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue\r\n\r\n");
                s.Write(cont, 0, cont.Length);
                s.Flush();
            }
            var body = new MemoryStream();
            if (string.Equals(r.Header("Transfer-Encoding"), "chunked", StringComparison.OrdinalIgnoreCase))
            {
                int size;
                while ((size = Convert.ToInt32(ReadLine(s).Split(';')[0].Trim(), 16)) > 0)
                {
                    Copy(s, body, size);
                    ReadLine(s);
                }
                while (!string.IsNullOrEmpty(ReadLine(s))) { }
            }
            else if (int.TryParse(r.Header("Content-Length"), out int length))
                Copy(s, body, length);
            r.Body = Encoding.UTF8.GetString(body.ToArray());
            return r;
        }

        private static void Copy(Stream s, Stream into, int count)
        {
            var buffer = new byte[8192];
            while (count > 0)
            {
                int n = s.Read(buffer, 0, Math.Min(buffer.Length, count));
                if (n <= 0) throw new IOException("Request body ended early.");
                into.Write(buffer, 0, n);
                count -= n;
            }
        }

        private static string ReadLine(Stream s)
        {
            var bytes = new List<byte>();
            int b;
            while ((b = s.ReadByte()) >= 0 && b != '\n')
                if (b != '\r') bytes.Add((byte)b);
            return b < 0 && bytes.Count == 0 ? null : Encoding.UTF8.GetString(bytes.ToArray());
        }

        private static void WriteResponse(Stream s, Response response)
        {
            byte[] body = Encoding.UTF8.GetBytes(response.Body ?? "");
            var head = new StringBuilder();
            head.AppendFormat("HTTP/1.1 {0} {1}\r\n", response.Status, Reason(response.Status));
            // Each response closes the connection, so every connection carries exactly one
            // request; the real service keeps connections alive for further requests.
            head.AppendFormat("Content-Type: {0}\r\nContent-Length: {1}\r\nConnection: close\r\n", response.ContentType, body.Length);
            foreach (var h in response.Headers) head.AppendFormat("{0}: {1}\r\n", h.Key, h.Value);
            head.Append("\r\n");
            byte[] headBytes = Encoding.ASCII.GetBytes(head.ToString());
            s.Write(headBytes, 0, headBytes.Length);
            s.Write(body, 0, body.Length);
            s.Flush();
        }

        private static string Reason(int status)
        {
            switch (status)
            {
                case 200: return "OK";
                case 302: return "Found";
                case 400: return "Bad Request";
                case 401: return "Unauthorized";
                case 403: return "Forbidden";
                case 404: return "Not Found";
                default: return "Internal Server Error";
            }
        }
    }
}
