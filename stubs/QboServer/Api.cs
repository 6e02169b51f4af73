// Part of the QboServer stand-in: the online accounting service's v3 company API.
//   GET  /v3/company/{realm}/query?query=select ...     (Query.cs)
//   POST /v3/company/{realm}/{entity}                   entity XML; adds it (new Id, SyncToken 0),
//                                                       or updates it when it carries Id/SyncToken
//                                                       (a JournalEntry must balance)
//   GET  /v3/company/{realm}/{entity}/{id}, companyinfo/{realm}
// Every call needs "Authorization: Bearer <access token>" issued for that realm. Answers are XML
// in the namespace http://schema.intuit.com/finance/v3; refusals are Faults with HTTP 400.
// Entities are kept as plain XML elements, one company file per realm (Companies).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml;
using System.Xml.Linq;

namespace QboServer
{
    public class FaultException : Exception
    {
        public readonly string Code, Detail, FaultType;
        public FaultException(string code, string message, string detail, string faultType = "ValidationFault")
            : base(message) { Code = code; Detail = detail; FaultType = faultType; }
    }

    public static class Api
    {
        public static readonly XNamespace Ns = "http://schema.intuit.com/finance/v3";

        /// <summary>The service's entities, in their canonical spelling (queries may use any case).</summary>
        public static readonly string[] Entities =
        {
            "Account", "Bill", "BillPayment", "Class", "CompanyInfo", "CreditMemo", "Customer", "Department",
            "Deposit", "Employee", "Estimate", "Invoice", "Item", "JournalEntry", "Payment", "PaymentMethod",
            "Purchase", "PurchaseOrder", "RefundReceipt", "SalesReceipt", "TaxCode", "TaxRate", "Term",
            "TimeActivity", "Transfer", "Vendor", "VendorCredit",
        };

        private static readonly string[] ListEntities =
            { "Account", "Class", "Customer", "Department", "Employee", "Item", "PaymentMethod", "Term", "Vendor" };
        private static readonly string[] NameEntities = { "Customer", "Vendor", "Employee" };
        private static readonly string[] Hierarchical = { "Account", "Class", "Customer", "Department", "Item" };

        public static string Canonical(string entity) =>
            Entities.FirstOrDefault(e => string.Equals(e, entity, StringComparison.OrdinalIgnoreCase));

        /// <summary>
        /// Answers here are always XML whatever the Accept header asks, and query parameters other
        /// than query are not read; the real service answers JSON when the client asks for it.
        /// </summary>
        public static Response Handle(Request r)
        {
            // /v3/company/{realm}/{rest...}
            string[] parts = r.Path.Trim('/').Split('/');
            if (parts.Length < 4) return new Response(404, "text/plain", "Not found: " + r.Path);
            string realm = parts[2];
            string auth = r.Header("Authorization") ?? "";
            string token = auth.StartsWith("Bearer ", StringComparison.OrdinalIgnoreCase) ? auth.Substring(7).Trim() : null;
            if (Tokens.RealmOf(token) != realm || Companies.Get(realm) == null)
            {
                Response denied = Fault(401, "AUTHENTICATION", "3200",
                    "message=AuthenticationFailed; errorCode=003200; statusCode=401", "Token invalid or expired for this company");
                denied.Headers["WWW-Authenticate"] = "Bearer realm=\"Intuit\", error=\"invalid_token\"";
                return denied;
            }
            XDocument company = Companies.Get(realm);
            try
            {
                string resource = parts[3].ToLowerInvariant();
                if (resource == "query")
                {
                    string text = r.Method == "POST" ? r.Body : (r.Query.TryGetValue("query", out string q) ? q : "");
                    return Ok(Query.Run(company.Root, text));
                }
                string entity = Canonical(resource);
                if (entity == null)
                    return new Response(404, "text/plain", "Unknown resource " + parts[3]);
                if (r.Method == "GET" && parts.Length == 5)
                {
                    XElement found = entity == "CompanyInfo"
                        ? company.Root.Element(Ns + "CompanyInfo")
                        : company.Root.Elements(Ns + entity).FirstOrDefault(e => (string)e.Element(Ns + "Id") == parts[4]);
                    if (found == null) throw NotFound(entity, parts[4]);
                    return Ok(new XElement(found));
                }
                // An operation parameter is never looked at, so a POST meant as operation=delete
                // is stored as an add or an update here, while the real service deletes or voids
                // the entity.
                if (r.Method == "POST" && parts.Length == 4)
                {
                    XElement posted;
                    try { posted = XElement.Parse(r.Body); }
                    catch (XmlException ex) { throw new FaultException("2010", "Request has invalid or unsupported property", ex.Message); }
                    if (posted.Name != Ns + entity)
                        throw new FaultException("2010", "Request has invalid or unsupported property",
                            "Expected a " + entity + " element in namespace " + Ns.NamespaceName + ", got " + posted.Name);
                    XElement stored = posted.Element(Ns + "Id") == null ? Add(company.Root, entity, posted) : Update(company.Root, entity, posted);
                    Companies.Save(realm);
                    return Ok(new XElement(stored));
                }
                return new Response(405, "text/plain", "Method not allowed");
            }
            catch (FaultException f)
            {
                return Fault(400, f.FaultType, f.Code, f.Message, f.Detail);
            }
        }

        private static XElement Add(XElement root, string entity, XElement posted)
        {
            var e = new XElement(Ns + entity, posted.Elements());
            Complete(root, entity, e, null);
            int next = root.Elements().Select(x => int.TryParse((string)x.Element(Ns + "Id"), out int id) ? id : 0).DefaultIfEmpty(0).Max() + 1;
            string now = Now();
            e.AddFirst(new XElement(Ns + "Id", next), new XElement(Ns + "SyncToken", 0),
                new XElement(Ns + "MetaData", new XElement(Ns + "CreateTime", now), new XElement(Ns + "LastUpdatedTime", now)));
            if (ListEntities.Contains(entity) && e.Element(Ns + "Active") == null)
                e.Add(new XElement(Ns + "Active", "true"));
            root.Add(e);
            return e;
        }

        /// <summary>An update names Id and the SyncToken it last read; sparse="true" keeps fields it leaves out.</summary>
        private static XElement Update(XElement root, string entity, XElement posted)
        {
            string id = (string)posted.Element(Ns + "Id");
            XElement old = root.Elements(Ns + entity).FirstOrDefault(x => (string)x.Element(Ns + "Id") == id);
            if (old == null) throw NotFound(entity, id);
            int sync = (int)old.Element(Ns + "SyncToken");
            if ((string)posted.Element(Ns + "SyncToken") != sync.ToString())
                throw new FaultException("5010", "Stale Object Error",
                    "Stale Object Error : You and someone else were working on this at the same time. SyncToken " + sync + " is current.");
            string[] kept = { "Id", "SyncToken", "MetaData" };
            var e = new XElement(Ns + entity, old.Elements().Where(x => kept.Contains(x.Name.LocalName)));
            bool sparse = string.Equals((string)posted.Attribute("sparse"), "true", StringComparison.OrdinalIgnoreCase);
            var given = posted.Elements().Where(x => !kept.Contains(x.Name.LocalName)).ToList();
            var givenNames = new HashSet<XName>(given.Select(x => x.Name));
            if (sparse)
                e.Add(old.Elements().Where(x => !kept.Contains(x.Name.LocalName) && !givenNames.Contains(x.Name)));
            e.Add(given);
            Complete(root, entity, e, id);
            e.Element(Ns + "SyncToken").Value = (sync + 1).ToString();
            e.Element(Ns + "MetaData")?.SetElementValue(Ns + "LastUpdatedTime", Now());
            old.ReplaceWith(e);
            return e;
        }

        /// <summary>
        /// What the service fills in or refuses before storing: the display name of a name entity,
        /// the full name of a list entity under its parent, a name already in use, references to
        /// records that do not exist.
        /// </summary>
        private static void Complete(XElement root, string entity, XElement e, string selfId)
        {
            Func<XElement, bool> other = x => (string)x.Element(Ns + "Id") != selfId;
            if (NameEntities.Contains(entity) && string.IsNullOrWhiteSpace((string)e.Element(Ns + "DisplayName")))
            {
                string name = string.Join(" ", new[] { "GivenName", "MiddleName", "FamilyName" }
                    .Select(n => (string)e.Element(Ns + n)).Where(v => !string.IsNullOrWhiteSpace(v)));
                if (name.Length == 0) name = (string)e.Element(Ns + "CompanyName") ?? "";
                if (name.Length == 0)
                    throw new FaultException("2020", "Required param missing, need to supply the required value for the API",
                        "Required parameter DisplayName or a name to build it from is missing in the request");
                e.SetElementValue(Ns + "DisplayName", name);
            }
            string nameField = NameEntities.Contains(entity) ? "DisplayName" : "Name";
            if (Hierarchical.Contains(entity))
            {
                string full = (string)e.Element(Ns + nameField);
                string parentId = (string)e.Element(Ns + "ParentRef");
                if (!string.IsNullOrEmpty(parentId))
                {
                    XElement parent = root.Elements(Ns + entity).FirstOrDefault(x => (string)x.Element(Ns + "Id") == parentId);
                    if (parent != null) full = (string)parent.Element(Ns + "FullyQualifiedName") + ":" + full;
                }
                e.SetElementValue(Ns + "FullyQualifiedName", full);
            }
            // Names are unique across customers, vendors and employees; other lists by full name.
            string key = NameEntities.Contains(entity) ? "DisplayName" : Hierarchical.Contains(entity) ? "FullyQualifiedName" : "Name";
            string value = (string)e.Element(Ns + key);
            if (!string.IsNullOrEmpty(value))
            {
                var peers = NameEntities.Contains(entity) ? NameEntities : new[] { entity };
                if (peers.SelectMany(p => root.Elements(Ns + p)).Where(other)
                    .Any(x => string.Equals((string)x.Element(Ns + key), value, StringComparison.OrdinalIgnoreCase)))
                    throw new FaultException("6240", "Duplicate Name Exists Error",
                        "The name supplied already exists. : " + value);
            }
            if (entity == "JournalEntry")
            {
                // Its debit lines and its credit lines must total the same.
                decimal debits = 0, credits = 0;
                foreach (XElement line in e.Elements(Ns + "Line"))
                {
                    string posting = (string)line.Element(Ns + "JournalEntryLineDetail")?.Element(Ns + "PostingType");
                    decimal amount = (decimal?)line.Element(Ns + "Amount") ?? 0;
                    if (posting == "Debit") debits += amount;
                    else if (posting == "Credit") credits += amount;
                }
                if (debits != credits)
                    throw new FaultException("6000", "Business Validation Error", string.Format(CultureInfo.InvariantCulture,
                        "The journal entry is not in balance: its debits total {0:0.00} and its credits {1:0.00}.", debits, credits));
            }
            foreach (XElement reference in e.Descendants().Where(x => x.Name.LocalName.EndsWith("Ref")))
            {
                string[] targets = RefTargets(reference.Name.LocalName, entity);
                string id = reference.Value;
                if (targets == null || string.IsNullOrEmpty(id)) continue;
                if (!targets.SelectMany(t => root.Elements(Ns + t)).Any(x => (string)x.Element(Ns + "Id") == id))
                    throw new FaultException("2500", "Invalid Reference Id",
                        "Invalid Reference Id : " + reference.Name.LocalName + " element id " + id + " not found");
            }
        }

        private static string[] RefTargets(string refName, string entity)
        {
            if (refName.EndsWith("AccountRef")) return new[] { "Account" };
            switch (refName)
            {
                case "ParentRef": return new[] { entity };
                case "EntityRef": return NameEntities;
                case "CustomerRef": case "VendorRef": case "EmployeeRef": case "ItemRef": case "ClassRef":
                case "DepartmentRef": case "PaymentMethodRef":
                    return new[] { refName.Substring(0, refName.Length - 3) };
                default: return null;
            }
        }

        private static FaultException NotFound(string entity, string id) =>
            new FaultException("610", "Object Not Found", "Object Not Found : " + entity + " " + id + " does not exist.");

        private static string Now() => DateTimeOffset.Now.ToString("yyyy-MM-ddTHH:mm:sszzz");

        public static XElement Envelope(params object[] content) =>
            new XElement(Ns + "IntuitResponse", new XAttribute("time", DateTimeOffset.Now.ToString("yyyy-MM-ddTHH:mm:ss.fffzzz")), content);

        private static Response Ok(XElement content) =>
            new Response(200, "application/xml; charset=utf-8", Xml(Envelope(content)));

        public static Response Fault(int status, string type, string code, string message, string detail) =>
            new Response(status, "application/xml; charset=utf-8", Xml(Envelope(
                new XElement(Ns + "Fault", new XAttribute("type", type),
                    new XElement(Ns + "Error", new XAttribute("code", code),
                        new XElement(Ns + "Message", message), new XElement(Ns + "Detail", detail))))));

        private static string Xml(XElement e) =>
            "<?xml version=\"1.0\" encoding=\"UTF-8\" standalone=\"yes\"?>\n" + e.ToString(SaveOptions.DisableFormatting);
    }

    /// <summary>One XML file per company (realm) in the data folder, seeded from the sample company.</summary>
    public static class Companies
    {
        private static readonly Dictionary<string, XDocument> Loaded = new Dictionary<string, XDocument>();

        private static string FilePath(string realm) => Path.Combine(Program.DataFolder, realm + ".xml");

        public static XDocument Get(string realm)
        {
            if (string.IsNullOrEmpty(realm) || realm.Any(c => !char.IsDigit(c))) return null;
            if (!Loaded.TryGetValue(realm, out XDocument doc) && File.Exists(FilePath(realm)))
                Loaded[realm] = doc = XDocument.Load(FilePath(realm));
            return doc;
        }

        public static void Save(string realm) => Loaded[realm].Save(FilePath(realm));

        public static string Create()
        {
            var random = new Random();
            string realm;
            do realm = "9130" + random.Next(100000000, 999999999) + random.Next(100, 999);
            while (File.Exists(FilePath(realm)));
            Loaded[realm] = XDocument.Load(Program.SampleFile);
            Save(realm);
            return realm;
        }
    }
}
