// Stands in for the SDK's Intuit.Ipp.DataService: adds entities of the 009 model (namespace
// QuickBooksOnline, the SDK's Intuit.Ipp.Data) to the online company. Only what eZImport calls.
//
// Wire format (the contract with stubs/QboServer). Every request carries
// "Authorization: Bearer <accessToken>" and "Accept: application/xml"; XML is XmlSerializer's over
// the 009 classes, every element in namespace http://schema.intuit.com/finance/v3 (ns below).
//   Add:   POST {BaseUrl.Qbo}/v3/company/{realm}/{entity name lower case}?minorversion={MinorVersion.Qbo}
//          Content-Type: application/xml; charset=utf-8
//          body   <Customer xmlns=ns>...</Customer>
//          answer <IntuitResponse xmlns=ns><Customer>...stored entity, with its Id...</Customer></IntuitResponse>
//   Update: the same POST to {entity}?operation=update, the body carrying Id and the SyncToken last
//          read (and sparse="true" to keep the fields it leaves out); the answer holds the stored
//          entity with its new SyncToken.
//   Query: GET {BaseUrl.Qbo}/v3/company/{realm}/query?query={query, URL-encoded}&minorversion={MinorVersion.Qbo}
//          answer <IntuitResponse xmlns=ns><QueryResponse startPosition="1" maxResults="n" totalCount="n">
//                   <Customer>...</Customer>...</QueryResponse></IntuitResponse>
//          "select count(*) from X" answers <QueryResponse totalCount="N"/> (no entities).
//   Error: any HTTP status, <IntuitResponse xmlns=ns><Fault type="ValidationFault"><Error code="6240">
//          <Message>..</Message><Detail>..</Detail></Error></Fault></IntuitResponse> (or Fault as the root)
//          -> Intuit.Ipp.Exception.IdsException. (?minorversion is left out when MinorVersion.Qbo is empty.)
namespace Intuit.Ipp.DataService
{
    using System;
    using System.Collections.Concurrent;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Net;
    using System.Text;
    using System.Xml;
    using System.Xml.Serialization;
    using Intuit.Ipp.Core;
    using Intuit.Ipp.Exception;
    using QuickBooksOnline;

    /// <summary>Adds and updates entities in the company of a ServiceContext.</summary>
    public class DataService
    {
        private readonly ServiceContext _context;

        public DataService(ServiceContext serviceContext)
        {
            _context = serviceContext;
        }

        /// <summary>Posts the entity and returns it as the service stored it (with Id, SyncToken...).</summary>
        public T Add<T>(T entity) where T : IntuitEntity
        {
            return Post(entity, typeof(T).Name.ToLowerInvariant(), "add");
        }

        /// <summary>Posts the changes of an entity named by Id and SyncToken; returns it as stored.</summary>
        public T Update<T>(T entity) where T : IntuitEntity
        {
            return Post(entity, typeof(T).Name.ToLowerInvariant() + "?operation=update", "update");
        }

        private T Post<T>(T entity, string resource, string operation) where T : IntuitEntity
        {
            string name = typeof(T).Name;
            byte[] body;
            using (var stream = new MemoryStream())
            {
                using (var writer = XmlWriter.Create(stream, new XmlWriterSettings { Encoding = new UTF8Encoding(false) }))
                {
                    var ns = new XmlSerializerNamespaces();
                    ns.Add(string.Empty, IdsRequest.Namespace);
                    IdsRequest.Serializer(typeof(T)).Serialize(writer, entity, ns);
                }
                body = stream.ToArray();
            }
            XmlDocument answer = IdsRequest.Send(_context, "POST", resource, body);
            XmlElement stored = IdsRequest.Children(answer.DocumentElement, name).FirstOrDefault()
                ?? (answer.DocumentElement.LocalName == name ? answer.DocumentElement : null);
            if (stored == null) throw new IdsException(string.Format("The answer to {0} {1} holds no {0}.", name, operation));
            return IdsRequest.Read<T>(stored);
        }
    }

    /// <summary>HTTP and XML of the requests that DataService and QueryService make.</summary>
    internal static class IdsRequest
    {
        internal const string Namespace = "http://schema.intuit.com/finance/v3";

        private static readonly ConcurrentDictionary<Type, XmlSerializer> Serializers = new ConcurrentDictionary<Type, XmlSerializer>();

        internal static XmlSerializer Serializer(Type type)
        {
            return Serializers.GetOrAdd(type, t => new XmlSerializer(t, new XmlRootAttribute(t.Name) { Namespace = Namespace }));
        }

        internal static T Read<T>(XmlElement element)
        {
            using (var reader = new XmlNodeReader(element))
                return (T)Serializer(typeof(T)).Deserialize(reader);
        }

        internal static IEnumerable<XmlElement> Children(XmlElement parent, string localName)
        {
            return parent.ChildNodes.OfType<XmlElement>().Where(e => e.LocalName == localName);
        }

        /// <summary>
        /// Sends one request to {BaseUrl.Qbo}/v3/company/{realm}/{resource} and returns the answer;
        /// a Fault in it (whatever the status) is thrown as IdsException.
        /// </summary>
        internal static XmlDocument Send(ServiceContext context, string method, string resource, byte[] body)
        {
            string minor = context.IppConfiguration.MinorVersion.Qbo;
            string url = string.Format("{0}/v3/company/{1}/{2}", context.IppConfiguration.BaseUrl.Qbo.TrimEnd('/'), context.RealmId, resource);
            if (!string.IsNullOrEmpty(minor)) url += (resource.Contains("?") ? "&" : "?") + "minorversion=" + Uri.EscapeDataString(minor);

            var request = (HttpWebRequest)WebRequest.Create(url);
            request.Method = method;
            request.Accept = "application/xml";
            context.RequestValidator.Authorize(request);
            if (body != null)
            {
                request.ContentType = "application/xml; charset=utf-8";
                request.ContentLength = body.Length;
                using (Stream stream = request.GetRequestStream())
                    stream.Write(body, 0, body.Length);
            }

            string text;
            try
            {
                using (var response = (HttpWebResponse)request.GetResponse())
                using (var reader = new StreamReader(response.GetResponseStream()))
                    text = reader.ReadToEnd();
            }
            catch (WebException ex) when (ex.Response != null)
            {
                using (var reader = new StreamReader(ex.Response.GetResponseStream()))
                    text = reader.ReadToEnd();
                XmlDocument error = Parse(text);
                if (error == null || error.GetElementsByTagName("Fault", Namespace).Count == 0) throw;
                ThrowFault(error);
            }

            XmlDocument answer = Parse(text);
            if (answer == null) throw new IdsException("The service's answer is not XML: " + text);
            ThrowFault(answer);
            return answer;
        }

        private static XmlDocument Parse(string text)
        {
            try
            {
                var document = new XmlDocument();
                document.LoadXml(text);
                return document;
            }
            catch (XmlException)
            {
                return null;
            }
        }

        private static void ThrowFault(XmlDocument answer)
        {
            var fault = (XmlElement)answer.GetElementsByTagName("Fault", Namespace).Item(0);
            if (fault == null) return;
            var messages = new List<string>();
            var details = new List<string>();
            foreach (XmlElement error in Children(fault, "Error"))
            {
                string message = Children(error, "Message").Select(e => e.InnerText).FirstOrDefault();
                string detail = Children(error, "Detail").Select(e => e.InnerText).FirstOrDefault();
                messages.Add(string.IsNullOrEmpty(detail) ? message : message + ": " + detail);
                details.Add(string.Format("Error {0}: {1}", error.GetAttribute("code"), string.IsNullOrEmpty(detail) ? message : detail));
            }
            if (messages.Count == 0) messages.Add(details.Count == 0 ? "Fault " + fault.GetAttribute("type") : details[0]);
            throw new IdsException(string.Join(Environment.NewLine, messages),
                new IdsException(details.Count == 0 ? messages[0] : string.Join(Environment.NewLine, details)));
        }
    }
}
