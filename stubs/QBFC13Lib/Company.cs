// Stand-in for the desktop accounting program's COM SDK (QBFC13Lib): the company. There is no desktop
// program here: a company is one XML file whose root holds its objects as answer elements (AccountRet,
// CustomerRet, CheckRet, ...). Answer() carries out a message set on it: an add stores a new object with
// its ListID/TxnID and EditSequence, a mod changes the object found by its ID, a query returns the
// objects that pass the request's filters (status 1 and no detail when none does). Any request named
// <Kind>Add, <Kind>Mod or <Kind>Query is answered once its interfaces and Append<Name>Rq are declared;
// the few other requests are in Handlers.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace QBFC13Lib
{
    internal class Company
    {
        /// <summary>Environment variable or appSettings key naming the company file opened for an empty file name.</summary>
        public const string Setting = "QBFC_COMPANY";

        readonly string path;
        readonly XElement root;
        bool changed;

        Company(string path)
        {
            this.path = path;
            root = XDocument.Load(path).Root;
        }

        /// <summary>
        /// Opens the named company file. An empty name opens the file named by QBFC_COMPANY, else
        /// QBFC13Company.xml beside this assembly; either is first made from the sample company if missing.
        /// </summary>
        public static Company Open(string file)
        {
            if (!string.IsNullOrEmpty(file))
            {
                if (!File.Exists(file)) throw QBSessionManager.Fault(0x80040408, "The company file " + file + " does not exist.");
                return new Company(file);
            }
            // An empty name here opens an XML file, chosen from the QBFC_COMPANY environment
            // variable, then the appSettings key, then QBFC13Company.xml beside the assembly, and
            // copied from the embedded sample if it does not exist yet. The desktop program
            // instead takes an empty company file name to mean the company file it already has
            // open.
            var path = Environment.GetEnvironmentVariable(Setting);
            if (string.IsNullOrEmpty(path)) path = ConfigurationManager.AppSettings[Setting];
            if (string.IsNullOrEmpty(path)) path = Path.Combine(Path.GetDirectoryName(typeof(Company).Assembly.Location), "QBFC13Company.xml");
            if (!File.Exists(path))
                using (var sample = typeof(Company).Assembly.GetManifestResourceStream("QBFC13Lib.SampleCompany.xml"))
                using (var copy = File.Create(path))
                    sample.CopyTo(copy);
            return new Company(path);
        }

        /// <summary>Answers each request of the set in turn; an error stops the rest unless OnError is roeContinue.</summary>
        public XElement Answer(XElement set)
        {
            var answers = new XElement("QBXMLMsgsRs");
            bool stop = (string)set.Element("Attributes")?.Element("OnError") != "Continue";
            foreach (var rq in set.Elements().Where(e => e.Name.LocalName.EndsWith("Rq")).ToList())
            {
                var name = rq.Name.LocalName.Substring(0, rq.Name.LocalName.Length - 2);
                var rs = new XElement(name + "Rs");
                answers.Add(rs);
                try
                {
                    Do(name, rq, rs);
                }
                catch (Refused e)
                {
                    rs.RemoveNodes();
                    Status(rs, e.Code, e.Message);
                    if (stop) break;
                }
            }
            if (changed) root.Document.Save(path);
            changed = false;
            return answers;
        }

        void Do(string name, XElement rq, XElement rs)
        {
            if (Handlers.TryGetValue(name, out var handle)) { handle(this, rq, rs); return; }
            if (name == "JournalEntryAdd") Balanced(rq);
            var m = Regex.Match(name, "^(.+)(Add|Mod|Query)$");
            var kind = m.Groups[1].Value;
            var answer = m.Groups[2].Value != "Query" ? kind + "Ret" : Face(kind + "RetList") != null ? kind + "RetList" : "OR" + kind + "RetList";
            if (!m.Success || Face(answer) == null) throw new Refused(Refuses, "This stand-in company takes no " + name + " request.");
            if (m.Groups[2].Value == "Add") Done(rs, answer, Add(kind, rq));
            else if (m.Groups[2].Value == "Mod") Done(rs, answer, Mod(kind, rq));
            else Found(rs, answer, Query(kind, rq), rq);
        }

        /// <summary>Refuses a journal entry whose debit lines and credit lines do not add up to the same amount.</summary>
        static void Balanced(XElement rq)
        {
            decimal debits = rq.Descendants("JournalDebitLine").Sum(l => Number(l, "Amount")), credits = rq.Descendants("JournalCreditLine").Sum(l => Number(l, "Amount"));
            if (debits != credits)
                throw new Refused(Refuses, string.Format(CultureInfo.InvariantCulture, "The journal entry is not in balance: its debits total {0:0.00} and its credits {1:0.00}.", debits, credits));
        }

        /// <summary>Requests that are not a plain add, mod or query of one kind of object.</summary>
        static readonly Dictionary<string, Action<Company, XElement, XElement>> Handlers = new Dictionary<string, Action<Company, XElement, XElement>>
        {
            ["CompanyQuery"] = (c, rq, rs) => Done(rs, "CompanyRet", c.root.Element("CompanyRet")),
            ["ClearedStatusMod"] = (c, rq, rs) =>
            {
                var txn = c.Txn(Field(rq, "TxnID"));
                txn.SetElementValue("ClearedStatus", Field(rq, "ClearedStatus"));
                c.changed = true;
                Done(rs, "ClearedStatusRet", new XElement("ClearedStatusRet", txn.Element("TxnID"), txn.Element("ClearedStatus")));
            },
            ["BillToPayQuery"] = (c, rq, rs) => Found(rs, "BillToPayRetList", c.root.Elements("BillRet")
                .Where(b => Field(b, "IsPaid") != "true" && Names(b, "VendorRef").Intersect(Names(rq, "PayeeEntityRef")).Any())
                .Select(b => new XElement("BillToPay", b.Element("TxnID"), new XElement("TxnType", "Bill"), b.Element("APAccountRef"), b.Element("TxnDate"),
                    b.Element("RefNumber"), b.Element("DueDate"), b.Element("AmountDue")))
                .Select(b => new XElement("BillToPayRet", new XElement("ORBillToPayRet", b))), rq),
            ["ReceivePaymentToDepositQuery"] = (c, rq, rs) =>
            {
                var deposited = c.root.Elements("DepositRet").Descendants("PaymentTxnID").Select(p => p.Value).ToList();
                Found(rs, "ReceivePaymentToDepositRetList", c.root.Elements().Where(p =>
                        (p.Name == "ReceivePaymentRet" || p.Name == "SalesReceiptRet") && !deposited.Contains(Field(p, "TxnID")) &&
                        (p.Element("DepositToAccountRef") == null || Names(p, "DepositToAccountRef").Contains("Undeposited Funds")))
                    .Select(p => new XElement("ReceivePaymentToDepositRet", p.Element("TxnID"), new XElement("TxnType", p.Name.LocalName.Replace("Ret", "")),
                        p.Element("CustomerRef"), p.Element("TxnDate"), p.Element("RefNumber"), new XElement("Amount", Field(p, "TotalAmount")))), rq);
            },
            ["DataExtDefAdd"] = (c, rq, rs) =>
            {
                if (c.Def(rq) != null) throw new Refused(3100, "The name \"" + Field(rq, "DataExtName") + "\" of the list element is already in use.");
                var def = Convert(rq, "DataExtDefRet", null);
                c.root.Add(def);
                c.changed = true;
                Done(rs, "DataExtDefRet", def);
            },
            ["DataExtDefMod"] = (c, rq, rs) =>
            {
                var def = c.Def(rq) ?? throw new Refused(Refuses, "No custom field \"" + Field(rq, "DataExtName") + "\" is defined in the company.");
                Merge(def, Convert(rq, "DataExtDefRet", null));
                c.changed = true;
                Done(rs, "DataExtDefRet", def);
            },
            ["DataExtAdd"] = (c, rq, rs) => c.DataExt(rq, rs, "Add"),
            ["DataExtMod"] = (c, rq, rs) => c.DataExt(rq, rs, "Mod"),
            ["DataExtDel"] = (c, rq, rs) => c.DataExt(rq, rs, "Del"),
            ["GeneralDetailReportQuery"] = (c, rq, rs) => Done(rs, "ReportRet", c.Report(rq)),
        };

        XElement Add(string kind, XElement rq)
        {
            var face = Face(kind + "Ret");
            var o = Convert(rq, kind + "Ret", face);
            bool list = IsList(kind);
            var now = DateTime.Now.ToString("s");
            o.AddFirst(new XElement(list ? "ListID" : "TxnID", NextId()), new XElement("TimeCreated", now), new XElement("TimeModified", now),
                new XElement("EditSequence", NextId().Split('-')[0]));
            if (list && o.Element("IsActive") == null) o.Add(new XElement("IsActive", "true"));
            if (!list && o.Element("TxnDate") == null) o.Add(new XElement("TxnDate", DateTime.Today.ToString("yyyy-MM-dd")));
            foreach (var (reference, type) in DefaultAccounts)
            {
                var account = root.Elements("AccountRet").FirstOrDefault(a => Field(a, "AccountType") == type || Field(a, "FullName") == type);
                if (face.GetProperty(reference) != null && o.Element(reference) == null && account != null)
                    o.Add(new XElement(reference, account.Element("ListID"), account.Element("FullName")));
            }
            Complete(o, face, rq);
            if (list) Name(o, kind);
            foreach (var (applied, txn) in o.Descendants("AppliedToTxnRet").Select(a => (a, Txn(Field(a, "TxnID")))).ToList()) Apply(o, applied, txn);
            root.Add(o);
            changed = true;
            return o;
        }

        /// <summary>The account a transaction uses when the add names none: by type, or by name.</summary>
        static readonly (string, string)[] DefaultAccounts =
            { ("APAccountRef", "AccountsPayable"), ("ARAccountRef", "AccountsReceivable"), ("DepositToAccountRef", "Undeposited Funds") };

        XElement Mod(string kind, XElement rq)
        {
            var id = IsList(kind) ? "ListID" : "TxnID";
            var stored = root.Elements(kind + "Ret").FirstOrDefault(e => Field(e, id) == Field(rq, id))
                ?? throw new Refused(Refuses, "No " + kind + " with the ID \"" + Field(rq, id) + "\" is stored in the company.");
            // A stale edit sequence is refused here with the general code Refuses (500). The
            // desktop program answers a mod with an out-of-date edit sequence with status 3200.
            if (Field(stored, "EditSequence") != Field(rq, "EditSequence"))
                throw new Refused(Refuses, "The " + kind + " has changed since edit sequence \"" + Field(rq, "EditSequence") + "\" was read.");
            var face = Face(kind + "Ret");
            var o = new XElement(stored);
            Merge(o, Convert(rq, kind + "Ret", face));
            o.SetElementValue("TimeModified", DateTime.Now.ToString("s"));
            o.SetElementValue("EditSequence", NextId().Split('-')[0]);
            Complete(o, face, rq);
            if (IsList(kind)) Name(o, kind);
            stored.ReplaceWith(o);
            changed = true;
            return o;
        }

        IEnumerable<XElement> Query(string kind, XElement rq)
        {
            var owners = rq.Elements("OwnerIDList").Elements().Select(e => e.Value).ToList();
            foreach (var owner in owners)
                if (owner != "0" && !root.Elements("DataExtDefRet").Any(d => Field(d, "OwnerID") == owner))
                    throw new Refused(3121, "The data extension owner \"" + owner + "\" is not known to the company.");
            bool byName = rq.Descendants().Any(e => e.Name == "ListIDList" || e.Name == "FullNameList" && e.Parent.Name.LocalName.EndsWith("Query"));
            var found = root.Elements().Where(o => (kind == "Item" ? Regex.IsMatch(o.Name.LocalName, @"^Item\w+Ret$") : o.Name == kind + "Ret")
                && Passes(o, rq) && (!IsList(kind) || byName || rq.Descendants("ActiveStatus").Any() || Field(o, "IsActive") != "false"));
            if (IsList(kind)) found = found.OrderBy(o => Field(o, "FullName"), StringComparer.OrdinalIgnoreCase);
            var max = rq.Descendants("MaxReturned").FirstOrDefault();
            return max == null ? found.ToList() : found.Take((int)max).ToList();
        }

        /// <summary>True when the object passes every filter the query sets.</summary>
        static bool Passes(XElement o, XElement q)
        {
            foreach (var f in q.Descendants())
            {
                var items = f.Elements("Item").Select(i => i.Value).ToList();
                var within = f.Parent.Name.LocalName;
                switch (f.Name.LocalName)
                {
                    case "ListIDList": if (!items.Contains(Field(o, "ListID"))) return false; break;
                    case "TxnIDList": if (!items.Contains(Field(o, "TxnID"))) return false; break;
                    case "RefNumberList": if (!items.Contains(Field(o, "RefNumber"))) return false; break;
                    case "AccountTypeList": if (!items.Contains(Field(o, "AccountType"))) return false; break;
                    case "FullNameList":
                    case "ListID":
                    case "FullName":
                    case "ListIDWithChildren":
                    case "FullNameWithChildren":
                        var names = within.Contains("EntityFilter") ? EntityRefs.SelectMany(r => Names(o, r))
                            : within.Contains("AccountFilter") ? o.Descendants().Where(r => r.Name.LocalName.EndsWith("AccountRef")).SelectMany(r => Names(r))
                            : within.EndsWith("Query") ? Names(o) : null;
                        if (names == null) break;
                        var wanted = f.Name.LocalName.EndsWith("List") ? items : new List<string> { f.Value };
                        bool children = f.Name.LocalName.EndsWith("WithChildren");
                        if (!names.Any(n => wanted.Any(w => n == w || children && n.StartsWith(w + ":")))) return false;
                        break;
                    case "RefNumberFilter": if (!Like(Field(o, "RefNumber"), Field(f, "RefNumber"), Field(f, "MatchCriterion"))) return false; break;
                    case "NameFilter": if (!Like(Field(o, "FullName"), Field(f, "Name"), Field(f, "MatchCriterion"))) return false; break;
                    case "FromName": if (string.Compare(Field(o, "FullName"), f.Value, StringComparison.OrdinalIgnoreCase) < 0) return false; break;
                    case "ToName": if (string.Compare(Field(o, "FullName"), f.Value, StringComparison.OrdinalIgnoreCase) > 0) return false; break;
                    case "FromTxnDate": if (string.CompareOrdinal(Field(o, "TxnDate"), f.Value) < 0) return false; break;
                    case "ToTxnDate": if (string.CompareOrdinal(Field(o, "TxnDate"), f.Value) > 0) return false; break;
                    case "FromModifiedDate": if (string.CompareOrdinal(Field(o, "TimeModified"), f.Value) < 0) return false; break;
                    case "ToModifiedDate": if (string.CompareOrdinal(Field(o, "TimeModified"), f.Value) > 0) return false; break;
                    case "ActiveStatus": if (f.Value != "All" && (Field(o, "IsActive") != "false") != (f.Value == "ActiveOnly")) return false; break;
                    case "PaidStatus": if (f.Value != "All" && (Field(o, "IsPaid") == "true") != (f.Value == "PaidOnly")) return false; break;
                }
            }
            return true;
        }

        static readonly string[] EntityRefs = { "EntityRef", "PayeeEntityRef", "CustomerRef", "VendorRef", "EmployeeRef" };

        static bool Like(string value, string wanted, string match) =>
            match == "StartsWith" ? value.StartsWith(wanted, StringComparison.OrdinalIgnoreCase)
            : match == "Contains" ? value.IndexOf(wanted, StringComparison.OrdinalIgnoreCase) >= 0
            : match == "EndsWith" ? value.EndsWith(wanted, StringComparison.OrdinalIgnoreCase)
            : string.Equals(value, wanted, StringComparison.OrdinalIgnoreCase);

        /// <summary>
        /// Turns a request element into answer form: Add/Mod names become Ret, and a choice element
        /// (OR...) the answer interface does not have gives up its content to its parent.
        /// </summary>
        static XElement Convert(XElement src, string name, Type face)
        {
            var o = new XElement(name, src.HasElements ? null : src.Value);
            var item = face?.GetMethod("GetAt")?.ReturnType;
            foreach (var c in src.Elements())
            {
                var n = Regex.Replace(c.Name.LocalName, "(Add|Mod)(List)?$", "Ret$2");
                if (name.EndsWith("List")) { o.Add(Convert(c, n, item)); continue; }
                var p = face?.GetProperty(n);
                if (p == null && n.StartsWith("OR") && !n.EndsWith("List") && c.HasElements) o.Add(Convert(c, n, face).Elements());
                else o.Add(Convert(c, n, p?.PropertyType));
            }
            return o;
        }

        /// <summary>Writes a mod's elements over the object's: references and lists whole, other groups field by field.</summary>
        static void Merge(XElement o, XElement mod)
        {
            foreach (var c in mod.Elements().ToList())
            {
                var n = c.Name.LocalName;
                var old = o.Element(n);
                if (n == "ListID" || n == "TxnID" || n == "EditSequence") continue;
                if (old == null) o.Add(c);
                else if (c.HasElements && !n.EndsWith("Ref") && !n.EndsWith("List")) Merge(old, c);
                else old.ReplaceWith(c);
            }
        }

        /// <summary>
        /// Sets a list object's FullName and Sublevel (an employee's Name from its first, middle and
        /// last names) and refuses an empty name or one already in use.
        /// </summary>
        void Name(XElement o, string kind)
        {
            if (kind == "Employee")
            {
                var person = string.Join(" ", new[] { "FirstName", "MiddleName", "LastName" }.Select(n => Field(o, n)).Where(n => n != ""));
                if (person != "") o.SetElementValue("Name", person);
            }
            var parent = o.Element("ParentRef");
            if (Field(o, "Name") == "") throw new Refused(Refuses, "The " + kind + " has an empty name; a list element needs one.");
            var full = (parent == null ? "" : Field(parent, "FullName") + ":") + Field(o, "Name");
            var kinds = Kinds(kind == "Customer" || kind == "Vendor" || kind == "Employee" || kind == "OtherName" ? "EntityRef" : kind.StartsWith("Item") ? "ItemRef" : kind + "Ref") ?? new[] { kind };
            if (root.Elements().Any(e => Field(e, "ListID") != Field(o, "ListID") && kinds.Contains(e.Name.LocalName.Replace("Ret", "")) && Field(e, "FullName") == full))
                throw new Refused(3100, "The name \"" + full + "\" of the list element is already in use.");
            o.SetElementValue("FullName", full);
            o.SetElementValue("Sublevel", full.Count(ch => ch == ':'));
        }

        /// <summary>Fills in references, line IDs and amounts, and the totals the answer interface has.</summary>
        void Complete(XElement o, Type face, XElement rq)
        {
            foreach (var r in o.Descendants().Where(e => e.Name.LocalName.EndsWith("Ref")).ToList()) Resolve(r, o);
            foreach (var line in o.Descendants().Where(e => Regex.IsMatch(e.Name.LocalName, "(LineRet|DebitLine|CreditLine)$")))
            {
                if (Field(line, "TxnLineID") == "" || Field(line, "TxnLineID") == "-1") line.SetElementValue("TxnLineID", NextId());
                if (line.Element("Amount") == null && line.Element("Quantity") != null && line.Element("Rate") != null)
                    line.SetElementValue("Amount", Number(line, "Quantity") * Number(line, "Rate"));
            }
            var total = Total(o);
            if (total == null) return;
            foreach (var n in new[] { "Amount", "AmountDue", "OpenAmount", "CreditAmount", "Subtotal", "TotalAmount", "BalanceRemaining", "CreditRemaining", "DepositTotal" })
                if (face?.GetProperty(n) != null && rq.Element(n) == null) o.SetElementValue(n, total);
        }

        /// <summary>The sum of the line amounts (of the amounts paid, for a payment), or null when there are none.</summary>
        static decimal? Total(XElement o)
        {
            var amounts = o.Elements().Where(e => e.Name.LocalName.EndsWith("RetList") && !e.Name.LocalName.StartsWith("AppliedToTxn")).Descendants("Amount").ToList();
            if (amounts.Count == 0) amounts = o.Descendants("PaymentAmount").ToList();
            return amounts.Count == 0 ? (decimal?)null : amounts.Sum(a => decimal.Parse(a.Value, CultureInfo.InvariantCulture));
        }

        /// <summary>
        /// Fills a reference's ListID and FullName from the list object it names and refuses one that names
        /// none; a reference left empty is dropped.
        /// </summary>
        void Resolve(XElement r, XElement o)
        {
            var id = Field(r, "ListID");
            var name = Field(r, "FullName");
            if (id == "" && name == "") { r.Remove(); return; }
            var kinds = r.Name == "ParentRef" ? new[] { o.Name.LocalName.Replace("Ret", "") } : Kinds(r.Name.LocalName);
            if (kinds == null) return;
            var target = root.Elements().FirstOrDefault(e => kinds.Contains(e.Name.LocalName.Replace("Ret", ""))
                && (id != "" ? Field(e, "ListID") == id : string.Equals(Field(e, "FullName"), name, StringComparison.OrdinalIgnoreCase)));
            // A reference that matches no list object is refused here with the general code
            // Refuses (500). The desktop program answers an invalid reference with status 3140.
            if (target == null)
                throw new Refused(Refuses, "The " + o.Name.LocalName.Replace("Ret", "") + " names " + kinds[0] + " \"" + (id != "" ? id : name) + "\", which the company does not have.");
            r.RemoveNodes();
            r.Add(target.Element("ListID"), target.Element("FullName"));
        }

        /// <summary>The kinds of list object a reference may name, or null for references that are not checked.</summary>
        string[] Kinds(string reference)
        {
            if (reference.EndsWith("AccountRef")) return new[] { "Account" };
            switch (reference)
            {
                case "EntityRef": case "PayeeEntityRef": case "ListObjRef": return new[] { "Customer", "Vendor", "Employee", "OtherName" };
                case "ItemRef": case "ItemServiceRef": case "ItemGroupRef":
                    return root.Elements().Select(e => e.Name.LocalName.Replace("Ret", "")).Where(k => k.StartsWith("Item")).Distinct().DefaultIfEmpty("Item").ToArray();
                case "CustomerRef": case "VendorRef": case "EmployeeRef": case "ClassRef": case "PaymentMethodRef": case "PayrollItemWageRef":
                    return new[] { reference.Substring(0, reference.Length - 3) };
                default: return null;
            }
        }

        /// <summary>Applies a payment line to the transaction it pays: lowers its balance and links the two.</summary>
        static void Apply(XElement payment, XElement applied, XElement txn)
        {
            var amount = Number(applied, "PaymentAmount");
            foreach (var n in new[] { "BalanceRemaining", "AmountDue", "OpenAmount" })
                if (txn.Element(n) != null) txn.SetElementValue(n, Number(txn, n) - amount);
            if (new[] { "BalanceRemaining", "AmountDue" }.Any(n => txn.Element(n) != null && Number(txn, n) <= 0)) txn.SetElementValue("IsPaid", "true");
            var links = txn.Element("LinkedTxnList") ?? new XElement("LinkedTxnList");
            if (links.Parent == null) txn.Add(links);
            links.Add(new XElement("LinkedTxn", payment.Element("TxnID"), new XElement("TxnType", payment.Name.LocalName.Replace("Ret", "")),
                payment.Element("TxnDate"), new XElement("Amount", -amount)));
            applied.Add(txn.Element("TxnDate"), txn.Element("RefNumber"), new XElement("Amount", amount));
        }

        XElement Txn(string id) => root.Elements().FirstOrDefault(e => Field(e, "TxnID") == id)
            ?? throw new Refused(Refuses, "No transaction with the ID \"" + id + "\" is stored in the company.");

        XElement Def(XElement rq) => root.Elements("DataExtDefRet").FirstOrDefault(d => Field(d, "OwnerID") == Field(rq, "OwnerID") && Field(d, "DataExtName") == Field(rq, "DataExtName"));

        /// <summary>Adds, changes or removes a custom field value of a list object.</summary>
        void DataExt(XElement rq, XElement rs, string how)
        {
            var def = Def(rq) ?? throw new Refused(Refuses, "No custom field \"" + Field(rq, "DataExtName") + "\" is defined in the company.");
            var ext = rq.Descendants("ListDataExt").First();
            var objRef = ext.Element("ListObjRef");
            var kind = Field(ext, "ListDataExtType");
            var obj = root.Elements(kind + "Ret").FirstOrDefault(e => Names(e).Intersect(Names(objRef)).Any())
                ?? throw new Refused(Refuses, "The custom field value names " + kind + " \"" + Names(objRef).FirstOrDefault() + "\", which the company does not have.");
            var values = obj.Element("DataExtRetList") ?? new XElement("DataExtRetList");
            if (values.Parent == null) obj.Add(values);
            var value = values.Elements().FirstOrDefault(v => Field(v, "OwnerID") == Field(def, "OwnerID") && Field(v, "DataExtName") == Field(def, "DataExtName"));
            if (how == "Add" && value != null) throw new Refused(Refuses, "Custom field \"" + Field(def, "DataExtName") + "\" is set on this " + kind + " already.");
            if (how != "Add" && value == null) throw new Refused(Refuses, "Custom field \"" + Field(def, "DataExtName") + "\" is not set on this " + kind + ".");
            if (value == null) values.Add(value = new XElement("DataExtRet", def.Element("OwnerID"), def.Element("DataExtName"), def.Element("DataExtType")));
            if (how == "Del") value.Remove();
            else value.SetElementValue("DataExtValue", Field(rq, "DataExtValue"));
            changed = true;
            Done(rs, how == "Del" ? "DataExtDelRet" : "DataExtRet", how == "Del" ? new XElement("DataExtDelRet", def.Element("OwnerID"), def.Element("DataExtName")) : value);
        }

        /// <summary>
        /// A transaction detail report: one row for each transaction that uses the accounts or names given, within
        /// the period, with the columns asked for.
        /// </summary>
        XElement Report(XElement rq)
        {
            var columns = rq.Elements("IncludeColumnList").Elements().Select(e => e.Value).ToList();
            var titles = new Dictionary<string, string> { ["TxnType"] = "Type", ["RefNumber"] = "Num", ["ClearedStatus"] = "Clr", ["SplitAccount"] = "Split" };
            var from = Field(rq.Descendants("ReportPeriod").FirstOrDefault(), "FromReportDate");
            var to = Field(rq.Descendants("ReportPeriod").FirstOrDefault(), "ToReportDate");
            var types = rq.Descendants("TxnTypeFilterList").Elements().Select(e => e.Value).ToList();
            var rows = new XElement("ORReportDataList");
            foreach (var t in root.Elements().Where(e => e.Element("TxnID") != null && Passes(e, rq.Element("ReportAccountFilter") ?? new XElement("X")) && Passes(e, rq.Element("ReportEntityFilter") ?? new XElement("X"))))
            {
                var date = Field(t, "TxnDate");
                var type = t.Name.LocalName.Replace("Ret", "");
                if (from != "" && string.CompareOrdinal(date, from) < 0 || to != "" && string.CompareOrdinal(date, to) > 0 || types.Count > 0 && !types.Contains(type)) continue;
                var accounts = t.Descendants().Where(r => r.Name.LocalName.EndsWith("AccountRef")).Select(r => Field(r, "FullName")).Distinct().ToList();
                var cells = new Dictionary<string, string>
                {
                    ["TxnID"] = Field(t, "TxnID"), ["TxnType"] = type, ["Date"] = date, ["RefNumber"] = Field(t, "RefNumber"), ["Memo"] = Field(t, "Memo"),
                    ["Name"] = EntityRefs.Select(r => Field(t.Element(r), "FullName")).FirstOrDefault(n => n != "") ?? "",
                    ["Amount"] = new[] { "Amount", "TotalAmount", "AmountDue", "CreditAmount", "DepositTotal" }.Select(n => Field(t, n)).FirstOrDefault(v => v != "") ?? (Total(t) ?? 0).ToString(CultureInfo.InvariantCulture),
                    ["ClearedStatus"] = Field(t, "ClearedStatus"), ["Class"] = Field(t.Element("ClassRef"), "FullName"),
                    ["SplitAccount"] = accounts.Count > 1 ? accounts.Last() : "",
                };
                rows.Add(new XElement("ORReportData", new XElement("DataRow", new XElement("ColDataList", columns.Select((c, i) =>
                    new XElement("ColData", new XElement("colID", i + 1), new XElement("value", cells.TryGetValue(c, out var v) ? v : "")))))));
            }
            // The report always states Accrual as its basis, whatever basis the request asks for.
            // Its rows are only one DataRow per transaction. The desktop program's transaction
            // detail report follows the requested basis and also carries text, subtotal and total
            // rows.
            return new XElement("ReportRet", new XElement("ReportTitle", "Transaction Detail"), new XElement("ReportSubtitle", from + " through " + to),
                new XElement("ReportBasis", "Accrual"), new XElement("NumRows", rows.Elements().Count()), new XElement("NumColumns", columns.Count),
                new XElement("NumColTitleRows", 1),
                new XElement("ColDescList", columns.Select((c, i) => new XElement("ColDesc", new XElement("colID", i + 1),
                    new XElement("ColTitleList", new XElement("ColTitle", new XElement("titleRow", 1), new XElement("value", titles.TryGetValue(c, out var title) ? title : c)))))),
                new XElement("ReportData", rows));
        }

        static void Done(XElement rs, string face, XElement o)
        {
            rs.SetAttributeValue("detail", "I" + face);
            if (o != null) rs.Add(new XElement(o));
            Status(rs, 0, "Status OK");
        }

        /// <summary>Answers a query with the objects found, each as the list's item (wrapped when its name differs).</summary>
        static void Found(XElement rs, string list, IEnumerable<XElement> found, XElement rq)
        {
            var item = Face(list).GetMethod("GetAt").ReturnType.Name.Substring(1);
            var owners = rq.Elements("OwnerIDList").Elements().Select(e => e.Value).ToList();
            foreach (var o in found)
            {
                var copy = new XElement(o);
                copy.Elements("DataExtRetList").Elements().Where(v => !owners.Contains(Field(v, "OwnerID"))).Remove();
                rs.Add(copy.Name == item ? copy : new XElement(item, copy));
            }
            rs.SetAttributeValue("detail", "I" + list);
            if (rs.HasElements) Status(rs, 0, "Status OK");
            else Status(rs, 1, "A query request did not find a matching object in QuickBooks");
        }

        static void Status(XElement rs, int code, string message)
        {
            rs.SetAttributeValue("statusCode", code);
            rs.SetAttributeValue("statusSeverity", code >= 3000 ? "Error" : "Info");
            rs.SetAttributeValue("statusMessage", message);
        }

        string NextId()
        {
            int next = ((int?)root.Attribute("nextID") ?? 1) + 1;
            root.SetAttributeValue("nextID", next);
            return (0x80000000L + next).ToString("X") + "-" + DateTimeOffset.UtcNow.ToUnixTimeSeconds();
        }

        static bool IsList(string kind) =>
            Regex.IsMatch(kind, @"^(Account|Customer|Vendor|Employee|OtherName|Class|Item\w*|PaymentMethod|PayrollItem\w*|SalesTaxCode|\w*Terms|ShipMethod|SalesRep|\w+Type|PriceLevel|Currency)$");

        static Type Face(string name) => typeof(Company).Assembly.GetType("QBFC13Lib.I" + name);

        static string Field(XElement e, string name) => (string)e?.Element(name) ?? "";

        static decimal Number(XElement e, string name) => Field(e, name) == "" ? 0 : decimal.Parse(Field(e, name), CultureInfo.InvariantCulture);

        /// <summary>The ListID and FullName of an object or reference (of the child reference named, if one is).</summary>
        static IEnumerable<string> Names(XElement e, string reference = null)
        {
            if (reference != null) return e.Elements(reference).SelectMany(r => Names(r));
            return new[] { Field(e, "ListID"), Field(e, "FullName") }.Where(n => n != "");
        }

        /// <summary>Status of a refused request; 008 tells apart only 3100 (name in use) and 3121.</summary>
        const int Refuses = 500;

        class Refused : Exception
        {
            public readonly int Code;
            public Refused(int code, string message) : base(message) { Code = code; }
        }
    }
}
