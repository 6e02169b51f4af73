/*
 * Reads customer credits, bills and vendor credits from QuickBooks Online, and posts time
 * activities to it, as part of the QBOProvider accounting provider. Each reader turns name/value
 * filters into a where clause and first requests a total count. It then pages by start position,
 * strips characters that are invalid in XML, and loads each page into a DataSet whose inferred
 * tables and Parent_Child relations are copied into typed rows. Time entries are written by
 * building TimeActivity XML from a DataRow, resolving names to ListIDs through the shared
 * dvEmployees, dvCustomerJobs, dvClasses and dvItems views, and each lookup overwrites that view's
 * RowFilter. HasTimeEntry uses the same views to narrow its lookup query. Query URLs come from
 * format constants filled with the session realm, the clause and the production or sandbox base
 * URL.
 */
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using System;
using System.Data;
using System.Windows.Forms;
using System.Web;
using System.Xml;
using System.Linq;
using static VelvoTix.CommonClasses.CommonFucntions.CommonFunctions;
using AcctingBaseClass;
using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonTables;
using System.Xml.Schema;

namespace QuickBooksOnline
{
    public partial class QBOProvider : AcctSoftBaseClass
    {
        /// <summary>
        /// Loads one page of query XML and appends a typed invoice row for each element named
        /// tablename, so GetCustomerCredits can reuse it with "CreditMemo". ReadXml runs before the
        /// try, so malformed XML throws to the caller. A Fault response adds nothing, and an
        /// exception while copying is only logged, leaving rows already added in the table.
        /// </summary>
        private static void ParseInvoiceResponse(string xmlResponse, InvoiceDataTable table, string tablename)
        {
            Logger.log.Debug("Enter Parse Bill Response");
            XmlTextReader xmlReader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            // Prohibit makes a response that carries a DOCTYPE fail in ReadXml instead of having
            // its DTD processed.
            xmlReader.DtdProcessing = DtdProcessing.Prohibit;
            DataSet ds = new DataSet();
            // ReadXml infers a schema: repeated elements become tables, and nested elements become
            // child tables linked by relations named Parent_Child, which the lookups below address
            // by name.
            ds.ReadXml(xmlReader);

            try
            {
                // QBO reports request errors as a Fault element; if that table exists, the whole
                // page is skipped.
                if (!ds.Tables.Contains("Fault"))
                {
                    InvoiceRow o;
                    // If the page has no element named tablename, Tables[tablename] is null, and
                    // the resulting exception is caught below and logged.
                    foreach (DataRow dr in ds.Tables[tablename].Rows)
                    {
                        o = table.NewInvoiceRow();
                        // Id, TxnDate, DocNumber, TotalAmt and Balance are required: a missing
                        // column throws and ends this page. DueDate and PONumber are optional.
                        o.TxnID = dr["Id"].ToString();
                        o.TxnDate = DateTime.Parse(dr["TxnDate"].ToString());
                        o.RefNumber = dr["DocNumber"].ToString();
                        o.OrigAmt = decimal.Parse(dr["TotalAmt"].ToString());
                        // Column checks describe the whole page: the column exists if any row in
                        // the response carried that element.
                        if (dr.Table.Columns.Contains("DueDate"))
                            o.DueDate = DateTime.Parse(dr["DueDate"].ToString());
                        o.DueAmt = decimal.Parse(dr["Balance"].ToString());
                        o.PONumber = dr.Table.Columns.Contains("PONumber") ? dr["PONumber"].ToString() : string.Empty;

                        // Only the first CustomerRef child is read; an invoice without one leaves
                        // CustomerRef unset.
                        if (dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"]).Length > 0)
                            o.CustomerRef = dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"])[0]["Name"].ToString();

                        table.Rows.Add(o);
                    }
                    // Marks the appended rows Unchanged, so RowState shows them as loaded data
                    // rather than pending additions.
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error parsing result.", ex);
            }
        }

        /// <summary>
        /// Uses the same loading and Fault handling as ParseInvoiceResponse, but each invoice
        /// becomes a "Customer Payment" bank transaction whose Amount is the open Balance.
        /// TranItems packs the invoice lines into one delimited string. The customer relation
        /// follows tablename, while line items are always read through the fixed Invoice_Line
        /// relation.
        /// </summary>
        private static void ParseInvoiceResponseToBankTrans(string xmlResponse, BankTransactionsDataTable table, string tablename)
        {
            Logger.log.Debug("Enter Parse Invoice to Bank Response");
            XmlTextReader xmlReader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            xmlReader.DtdProcessing = DtdProcessing.Prohibit;
            DataSet ds = new DataSet();
            ds.ReadXml(xmlReader);

            try
            {
                if (!ds.Tables.Contains("Fault"))
                {
                    BankTransactionsRow o;
                    foreach (DataRow dr in ds.Tables[tablename].Rows)
                    {
                        o = table.NewBankTransactionsRow();
                        o.TxnID = dr["Id"].ToString();
                        o.RefNo = dr["DocNumber"].ToString();
                        o.TranType = "Customer Payment";
                        // The due date is preferred as the transaction date; TxnDate is used only
                        // when the page has no DueDate column.
                        if (dr.Table.Columns.Contains("DueDate"))
                            o.TranDate = DateTime.Parse(dr["DueDate"].ToString());
                        else
                            o.TranDate = DateTime.Parse(dr["TxnDate"].ToString());

                        o.Amount = decimal.Parse(dr["Balance"].ToString());

                        if (dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"]).Length > 0)
                            o.Payee = dr.GetChildRows(ds.Relations[tablename + "_CustomerRef"])[0]["Name"].ToString();

                        //Get the line items.
                        string amount = string.Empty;
                        string quantity = string.Empty;
                        string item = string.Empty;
                        string description = string.Empty;

                        // Each Invoice_Line child is one invoice line. Only SalesItemLineDetail
                        // and DescriptionOnly lines add a segment; other detail types add nothing.
                        for (int i = 0; i < dr.GetChildRows(ds.Relations["Invoice_Line"]).Length; i++)
                        {
                            // Reset on every line so a field missing from this line cannot carry
                            // over the previous line's value.
                            amount = string.Empty;
                            quantity = string.Empty;
                            item = string.Empty;
                            description = string.Empty;


                            if (dr.GetChildRows("Invoice_Line")[i]["DetailType"].ToString().Equals("SalesItemLineDetail"))
                            {
                                if (dr.GetChildRows("Invoice_Line")[i].Table.Columns.Contains("Amount"))
                                    amount = dr.GetChildRows("Invoice_Line")[i]["Amount"].ToString();

                                // Qty lives on the nested SalesItemLineDetail row. It is rendered
                                // with its own "~Quantity:" key so it can be appended straight
                                // after the item name.
                                if (dr.GetChildRows("Invoice_Line")[i].GetChildRows("Line_SalesItemLineDetail")[0].Table.Columns.Contains("Qty"))
                                    quantity = string.Format("~Quantity:{0}", dr.GetChildRows("Invoice_Line")[i].GetChildRows("Line_SalesItemLineDetail")[0]["Qty"].ToString());

                                // The item name is required. GetChildRows returns an empty array
                                // when a sales line has no ItemRef, so [0] throws, and the catch
                                // logs it and ends the page.
                                item = dr.GetChildRows("Invoice_Line")[i].GetChildRows("Line_SalesItemLineDetail")[0].GetChildRows("SalesItemLineDetail_ItemRef")[0]["Name"].ToString();

                                if (dr.GetChildRows("Invoice_Line")[i].Table.Columns.Contains("Description"))
                                    description = dr.GetChildRows("Invoice_Line")[i]["Description"].ToString();

                                // Example: item "Hours", Qty 3, description "Setup" and Amount 300
                                // add
                                // "LineType:Item~Date:<TranDate>~InvoiceNbr:Hours~Quantity:3~ItemMemo:Setup~Amount:300|".
                                // A new row's TranItems is DBNull, whose string is empty, so the
                                // first segment starts the value.
                                o["TranItems"] = o["TranItems"]?.ToString() + @"LineType:Item~Date:" + o["TranDate"].ToString() +
                                                @"~InvoiceNbr:" + item + quantity + @"~ItemMemo:" + description + @"~Amount:" +
                                                amount + @"|";
                            }
                            else if (dr.GetChildRows("Invoice_Line")[i]["DetailType"].ToString().Equals("DescriptionOnly"))
                            {
                                if (dr.GetChildRows("Invoice_Line")[i].Table.Columns.Contains("Description"))
                                {
                                    description = dr.GetChildRows("Invoice_Line")[i]["Description"].ToString();
                                    // DescriptionOnly lines have no item or amount, so the
                                    // zero-based line index stands in for InvoiceNbr; the third
                                    // line gives "InvoiceNbr:2". Such lines without a Description
                                    // are dropped.
                                    o["TranItems"] = o["TranItems"]?.ToString() + @"LineType:Item~Date:" + o["TranDate"].ToString() +
                                                    @"~InvoiceNbr:" + i.ToString() + @"~ItemMemo:" + description + @"|";
                                }
                            }
                        }
                        // With no segments the value is still DBNull, which stringifies as empty,
                        // so nothing is trimmed. Otherwise the final "|" is cut so that "|" only
                        // separates segments.
                        if (o["TranItems"].ToString().Length > 1)
                        {
                            o["TranItems"] = o["TranItems"].ToString().Substring(0, o["TranItems"].ToString().Length - 1); //Remove the ending |
                        }
                        table.Rows.Add(o);
                    }
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error parsing result.", ex);
            }
        }

        /// <summary>
        /// Wraps one name/value pair in one-element arrays for the array overload.
        /// </summary>
        public override InvoiceDataTable GetCustomerCredits(string filter, string filtervalue)
        {
            string[] lfilter = { filter };
            string[] lfiltervalue = { filtervalue };

            return GetCustomerCredits(lfilter, lfiltervalue);
        }

        /// <summary>
        /// Builds a query filter from name/value pairs. Unknown names are ignored. Dates are
        /// inclusive bounds, and text values have single quotes escaped with a backslash.
        /// </summary>
        public override InvoiceDataTable GetCustomerCredits(string[] filters, string[] filtervalues)
        {
            Logger.log.Debug("Getting CustomerCredits");
            InvoiceDataTable Credits = new InvoiceDataTable();
            string whereclause = string.Empty;
            // filters and filtervalues are parallel arrays, and filtervalues must be at least as
            // long as filters. Names match case-insensitively, and each recognized name appends a
            // condition ending in " and ".
            for (int ifilter = 0; ifilter < filters.Length; ifilter++)
            {

                switch (filters[ifilter].ToLower())
                {
                    case "startdate":
                        // Dates are reformatted to yyyy-MM-dd, dropping any time part. Text
                        // DateTime.Parse rejects throws out of the method.
                        whereclause += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[ifilter]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        whereclause += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[ifilter]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        // A null value is rendered by string.Format as empty, giving DocNumber
                        // like ''.
                        whereclause += string.Format(" DocNumber like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                    case "balance":
                        // The value is ignored: any "balance" entry, even an empty one, limits
                        // results to a balance above zero.
                        whereclause += string.Format(" Balance > '0' and ");
                        break;
                    case "customerref":
                        whereclause += string.Format(" CustomerRef like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                }
            }
            // Removing the last four characters drops the trailing "and " and keeps a space, so "
            // Balance > '0' and " becomes " Balance > '0' ". With no recognized filter, the
            // docnumber like '%' condition keeps the WHERE clause non-empty.
            if (whereclause.Length > 0)
                whereclause = whereclause.Substring(0, whereclause.Length - 4);
            else
                whereclause = " docnumber like '%' ";

            // A count query is sent first; GetReturnCount reads the total that bounds the paging
            // loop below.
            string query = string.Format(CUSTOMERCREDITQUERYCOUNT
                , QBOSession.AccessToken.Realm
                , whereclause
                , isProduction ? productionUrlBase : sandboxUrlBase);
            string results = QBOSession.Request().Get().ForUrl(query).ToString();
            int returncount = GetReturnCount(results);
            Logger.log.Info("Getting CustomerCredits-Retrieving:" + returncount.ToString());

            int startline = 1;
            // Each pass asks for the page starting at the 1-based position Credits.Count + 1. For
            // example, after 100 rows the next request starts at 101, and each page is appended to
            // Credits.
            while (Credits.Count < returncount)
            {
                startline = Credits.Count + 1;

                string currentquery = string.Format(CUSTOMERCREDITQUERY
                    , QBOSession.AccessToken.Realm
                    , whereclause
                    , isProduction ? productionUrlBase : sandboxUrlBase
                    , startline);
                Logger.log.Debug("Getting GetInvoics-URL:" + currentquery);

                var xmlresult = QBOSession.Request().Get().ForUrl(currentquery).ToString();
                // Characters XmlConvert.IsXmlChar rejects are removed, since ReadXml would
                // otherwise throw on them.
                string cleanxmlstring = new string(xmlresult.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Invoices-Response:" + Environment.NewLine + cleanxmlstring);
                ParseInvoiceResponse(cleanxmlstring, Credits, "CreditMemo");
                // Stops when a page adds no rows, for example after a Fault or when the count
                // exceeds what the pages return, so the same start position is never requested
                // again.
                if (Credits.Count < startline)
                    break;
            }

            Logger.log.Info("Getting CustomerCredits-Returned:" + Credits.Count.ToString());
            return Credits;
        }
        /// <summary>
        /// Builds a sparse="false" TimeActivity body from the row, posts it, and records the
        /// outcome in row["Status"] as "Imported" or as "Error:  " plus the message, without
        /// throwing. Optional columns add elements only when present. Any lookup miss, parse error
        /// or post error jumps to the catch, so nothing is posted for that row.
        /// </summary>
        public override void AddTimeTracking(ref DataRow row)
        {
            string request = string.Empty;

            // This runs before the try, so a row without a TransDate or Employee column throws to
            // the caller instead of getting an error Status.
            Logger.log.Info("Adding Time Entry:" + row["TransDate"].ToString() + "-" + row["Employee"]);

            try
            {
                request = @"<TimeActivity xmlns=""http://schema.intuit.com/finance/v3"" Domain=""QBO"" sparse=""false"">" + Environment.NewLine;
                string Employee = string.Empty;
                int EmpListid = 0;
                if (row.Table.Columns.Contains("Employee"))
                {
                    dvEmployees.RowFilter = "FullName like '" + FilterSafeString(row["Employee"].ToString()) + "'";
                    // An employee needs at least one match, and with several matches the first
                    // row's ListID is used. Customer, class and item below must match exactly
                    // once.
                    if (dvEmployees.Count == 0)
                    {
                        throw new Exception("Employee is not in QuickBooks Online.");
                    }
                    Employee = row["Employee"].ToString();
                    // Each ListID is parsed as int; a non-numeric ListID throws into the catch.
                    EmpListid = int.Parse(dvEmployees[0]["ListID"].ToString());

                    // HtmlEncode escapes the name for the attribute value, and the numeric ListID
                    // is the element text.
                    request += string.Format(@"<NameOf>Employee</NameOf><EmployeeRef name=""{0}"">{1}</EmployeeRef>", HttpUtility.HtmlEncode(Employee), EmpListid) + Environment.NewLine;
                }

                string Customer = string.Empty;
                int customerlistid = 0;
                if (row.Table.Columns.Contains("CustomerJobs"))
                {
                    dvCustomerJobs.RowFilter = "FullName like '" + FilterSafeString(row["CustomerJobs"].ToString()) + "'";
                    if (dvCustomerJobs.Count == 1)
                    {
                        Customer = row["CustomerJobs"].ToString();
                        customerlistid = int.Parse(dvCustomerJobs[0]["ListID"].ToString());
                        request += string.Format(@"<CustomerRef name=""{0}"">{1}</CustomerRef>", System.Web.HttpUtility.HtmlEncode(Customer), customerlistid) + Environment.NewLine;
                    }
                    else
                    {
                        throw new Exception("Customer is not in QuickBooks Online.");
                    }
                }

                string Class = string.Empty;
                int Classlistid = 0;
                if (row.Table.Columns.Contains("ClassRef"))
                {
                    dvClasses.RowFilter = "FullName like '" + FilterSafeString(row["ClassRef"].ToString()) + "'";
                    if (dvClasses.Count == 1)
                    {
                        Class = row["ClassRef"].ToString();
                        Classlistid = int.Parse(dvClasses[0]["ListID"].ToString());
                        request += string.Format(@"<ClassRef name=""{0}"">{1}</ClassRef>", System.Web.HttpUtility.HtmlEncode(Class), Classlistid) + Environment.NewLine;
                    }
                    else
                    {
                        throw new Exception("Class is not in QuickBooks Online.");
                    }
                }

                string Item = string.Empty;
                int Itemlistid = 0;
                string ItemPrice = string.Empty;
                if (row.Table.Columns.Contains("ServiceItem"))
                {
                    dvItems.RowFilter = "FullName like '" + FilterSafeString(row["ServiceItem"].ToString()) + "'";
                    if (dvItems.Count == 1)
                    {
                        // The ItemRef name comes from the view's FullName rather than the row's
                        // text. A non-empty item Price is kept as the fallback hourly rate.
                        Item = dvItems[0]["FullName"].ToString();
                        Itemlistid = int.Parse(dvItems[0]["ListID"].ToString());
                        request += string.Format(@"<ItemRef name=""{0}"">{1}</ItemRef>", System.Web.HttpUtility.HtmlEncode(Item), Itemlistid) + Environment.NewLine;
                        if (!string.IsNullOrEmpty(dvItems[0]["Price"].ToString()))
                            ItemPrice = dvItems[0]["Price"].ToString();
                    }
                    else
                    {
                        throw new Exception("Serivce Item is not in QuickBooks Online.");
                    }
                }

                // bool.Parse accepts only true/false text, ignoring case, so other text throws
                // into the catch. A false Billable value or a missing Billable column adds neither
                // HourlyRate nor BillableStatus.
                if (row.Table.Columns.Contains("Billable") && !string.IsNullOrEmpty(row["Billable"].ToString()))
                {
                    if (bool.Parse(row["Billable"].ToString()))
                    {
                        // The row's HourlyRate is used before the item's price. With neither, the
                        // entry is rejected rather than posted as billable without a rate.
                        if (row.Table.Columns.Contains("HourlyRate") && !string.IsNullOrEmpty(row["HourlyRate"].ToString()))
                        {
                            request += string.Format(@"<HourlyRate>{0}</HourlyRate>", System.Web.HttpUtility.HtmlEncode(row["HourlyRate"].ToString())) + Environment.NewLine;
                            request += "<BillableStatus>Billable</BillableStatus>" + Environment.NewLine;
                        }
                        else if (!string.IsNullOrEmpty(ItemPrice))
                        {
                            request += string.Format(@"<HourlyRate>{0}</HourlyRate>", System.Web.HttpUtility.HtmlEncode(ItemPrice)) + Environment.NewLine;
                            request += "<BillableStatus>Billable</BillableStatus>" + Environment.NewLine;
                        }
                        else
                        {
                            throw new Exception("HourlyRate requried for billable time.");
                        }
                    }

                }
                if (row.Table.Columns.Contains("Notes") && !string.IsNullOrEmpty(row["Notes"].ToString()))
                {
                    request += string.Format(@"<Description>{0}</Description>", System.Web.HttpUtility.HtmlEncode(row["Notes"].ToString())) + Environment.NewLine;
                }

                // TransDate is required and is sent as a date only.
                request += string.Format(@"<TxnDate>{0}</TxnDate>", DateTime.Parse(row["TransDate"].ToString()).ToString("yyyy-MM-dd")) + Environment.NewLine;
                TimeSpan duration = TimeSpan.Parse(row["Duration"].ToString());
                // Hours include whole days. For "1.02:15:45", Days 1 and Hours 2 give 26 hours,
                // and the 45 seconds round 15 minutes up to 16.
                request += string.Format(@"<Hours>{0}</Hours>", duration.Hours + (duration.Days * 24)) + Environment.NewLine;
                //{ 90, as we'll round up after 30seconds.  (90sec is 1 minute 30 seconds --> rounds to 2)
                if (duration.Seconds >= 30)
                    request += string.Format(@"<Minutes>{0}</Minutes>", duration.Minutes + 1) + Environment.NewLine;
                else
                    request += string.Format(@"<Minutes>{0}</Minutes>", duration.Minutes) + Environment.NewLine;

                request += "</TimeActivity>" + Environment.NewLine;

                // The URL is filled with the realm, CurrentRequestId and the production or sandbox
                // base.
                string postUrl = string.Format(
                                                ADDTIMEACTIVITY
                                                , QBOSession.AccessToken.Realm
                                                , CurrentRequestId.ToString()
                                                , isProduction ? productionUrlBase : sandboxUrlBase
                                            );

                // The response is not inspected: Status becomes "Imported" whenever PostXML
                // returns without throwing.
                var result = this.PostXML(request, postUrl);
                row["Status"] = "Imported";

            }
            catch (Exception ex)
            {
                Logger.log.Error("Error adding Time Activtiy transaction.", ex);
                row["Status"] = "Error:  " + ex.Message;
            }

        }
        /// <summary>
        /// Queries QBO for time activities on the row's date, narrowed by customer and class when
        /// those names resolve to exactly one ListID, and lets TimeActivityMatch decide whether one
        /// matches the row. Employee is not part of the query, and only the page starting at
        /// position 1 is requested. TransDate is parsed before the try, so a bad value throws to
        /// the caller; later exceptions are logged and reported as false.
        /// </summary>
        public override bool HasTimeEntry(DataRow row)
        {
            DataTable filterTimeEntries = new DataTable();
            DateTime entireDate = DateTime.Parse(row["TransDate"].ToString());
            DateTime beginingDateTime = new DateTime(entireDate.Year, entireDate.Month, entireDate.Day, 0, 0, 0);
            DateTime endDateTime = new DateTime(entireDate.Year, entireDate.Month, entireDate.Day, 23, 59, 59);

            bool bMatched = false;

            try
            {
                // Only the calendar day is compared, because the time part of TransDate is
                // dropped.
                string QueryFilter = string.Format("TxnDate='{0}' ", beginingDateTime.ToString("yyyy-MM-dd"));


                if (row.Table.Columns.Contains("CustomerJobs") && !string.IsNullOrEmpty(row["CustomerJobs"].ToString()))
                {
                    dvCustomerJobs.RowFilter = string.Format("FullName like '{0}'", FilterSafeString(row["CustomerJobs"].ToString()));
                    // A customer that is missing or matches several rows drops this condition,
                    // which widens the query instead of failing it.
                    if (dvCustomerJobs.Count == 1)
                        QueryFilter = string.Format("{0} and CustomerRef='{1}' ", QueryFilter, dvCustomerJobs[0]["ListID"].ToString());
                }
                if (row.Table.Columns.Contains("ClassRef") && !string.IsNullOrEmpty(row["ClassRef"].ToString()))
                {
                    dvClasses.RowFilter = string.Format("FullName like '{0}'", FilterSafeString(row["ClassRef"].ToString()));
                    if (dvClasses.Count == 1)
                        QueryFilter = string.Format("{0} and ClassRef='{1}' ", QueryFilter, dvClasses[0]["ListID"].ToString());
                }

                string query = string.Format(TIMEACTIVITYQUERY
                                                , QBOSession.AccessToken.Realm
                                                , QueryFilter
                                                , isProduction ? productionUrlBase : sandboxUrlBase
                                                , 1);
                string sQueryResult = QBOSession.Request().Get().ForUrl(query).ToString();
                bMatched = TimeActivityMatch(sQueryResult, row);
                Logger.log.Debug("Query for Has Time Entry:" + query);
                // This log line needs Employee, TransDate and Duration columns; without them the
                // catch returns false regardless of the match.
                Logger.log.Info(string.Format("Time Activity {0},{1},{2} matched: {3} ", row["Employee"], row["TransDate"], row["Duration"].ToString(), bMatched));

            }

            catch (Exception ex)
            {
                Logger.log.Info("Error Checking for Time Entry", ex);
                return false;
            }

            return bMatched;

        }

        /// <summary>
        /// Filters bills by payee through the array overload: the vendor whose full name is
        /// lPayee, or none.
        /// </summary>
        public override BillsDataTable GetBills(string lPayee)
        {
            string[] filter = { "Payee" };
            string[] filtervalue = { lPayee };

            return GetBills(filter, filtervalue);
        }

        /// <summary>
        /// Wraps one name/value pair in one-element arrays for the array overload.
        /// </summary>
        public override BillsDataTable GetBills(string filter, string filtervalue)
        {
            string[] lfilter = { filter };
            string[] lfiltervalue = { filtervalue };

            return GetBills(lfilter, lfiltervalue);
        }

        /// <summary>
        /// Builds the filter and pages through results in the same way as GetCustomerCredits, but
        /// also accepts "txnid" and "payee".
        /// </summary>
        public BillsDataTable GetBills(string[] filters, string[] filtervalues)
        {
            Logger.log.Debug("Getting Invoices");
            BillsDataTable Bills = new BillsDataTable();
            string whereclause = string.Empty;
            for (int ifilter = 0; ifilter < filters.Length; ifilter++)
            {

                switch (filters[ifilter].ToLower())
                {
                    case "startdate":
                        // Filters shared with GetCustomerCredits render identically, including the
                        // yyyy-MM-dd dates and the escaped LIKE values.
                        whereclause += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[ifilter]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        whereclause += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[ifilter]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        whereclause += string.Format(" DocNumber like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                    case "txnid":
                        whereclause += string.Format(" Id like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                    case "payee":
                        // Vendor names are compared with ==, so case and spacing must match
                        // exactly, and the first match's ListID is used. When nothing matches,
                        // FirstOrDefault returns null, which renders as VendorRef = ''.
                        whereclause += string.Format(" VendorRef = '{0}' and ", AllVendors.Rows.Cast<DataRow>().Where(v => v["FullName"].ToString() == filtervalues[ifilter]).Select(v => v["ListID"].ToString()).FirstOrDefault());
                        break;
                    case "balance":
                        whereclause += string.Format(" Balance > '0' and ");
                        break;
                    case "customerref":
                        whereclause += string.Format(" CustomerRef like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                }
            }
            if (whereclause.Length > 0)
                whereclause = whereclause.Substring(0, whereclause.Length - 4);
            else
                whereclause = " docnumber like '%' ";

            string query = string.Format(BILLQUERYCOUNT
                , QBOSession.AccessToken.Realm
                , whereclause
                , isProduction ? productionUrlBase : sandboxUrlBase);
            string results = QBOSession.Request().Get().ForUrl(query).ToString();
            int returncount = GetReturnCount(results);
            Logger.log.Info("Getting Invoices-Retrieving:" + returncount.ToString());

            int startline = 1;
            // The loop ends only once Bills.Count reaches the reported count; each pass requests
            // from Bills.Count + 1.
            while (Bills.Count < returncount)
            {
                startline = Bills.Count + 1;

                string currentquery = string.Format(BILLQUERY
                    , QBOSession.AccessToken.Realm
                    , whereclause
                    , isProduction ? productionUrlBase : sandboxUrlBase
                    , startline);
                Logger.log.Debug("Getting GetBills-URL:" + currentquery);

                var xmlresult = QBOSession.Request().Get().ForUrl(currentquery).ToString();
                string cleanxmlstring = new string(xmlresult.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                Logger.log.Debug("Getting Bills-Response:" + Environment.NewLine + cleanxmlstring);
                ParseBillResponse(cleanxmlstring
                                  , Bills);
            }

            Logger.log.Info("Getting Bills-Returned:" + Bills.Count.ToString());
            return Bills;
        }

        /// <summary>
        /// Works like ParseInvoiceResponse but is fixed to Bill elements. TxnDate is copied
        /// unparsed as text into DateAdd, DocNumber and PrivateNote are optional, and TotalAmt is
        /// required. Vendor and AP account names come from the first VendorRef and APAccountRef
        /// children.
        /// </summary>
        private static void ParseBillResponse(string xmlResponse, BillsDataTable table)
        {
            Logger.log.Debug("Enter Parse Bill Response");
            XmlTextReader xmlReader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            xmlReader.DtdProcessing = DtdProcessing.Prohibit;
            DataSet ds = new DataSet();
            ds.ReadXml(xmlReader);
            ds.AcceptChanges();

            try
            {
                if (!ds.Tables.Contains("Fault"))
                {
                    BillsRow o;
                    foreach (DataRow dr in ds.Tables["Bill"].Rows)
                    {
                        o = table.NewBillsRow();
                        o.TxnID = dr["Id"].ToString();
                        o.DateAdd = dr["TxnDate"].ToString();
                        o.RefNo = dr.Table.Columns.Contains("DocNumber") ? dr["DocNumber"].ToString() : string.Empty; ;
                        o.Amount = decimal.Parse(dr["TotalAmt"].ToString());
                        if (dr.Table.Columns.Contains("PrivateNote"))
                        {
                            o.Memo = dr["PrivateNote"].ToString();
                        }
                        if (dr.GetChildRows(ds.Relations["Bill_VendorRef"]).Length > 0)
                            o.Vendor = dr.GetChildRows(ds.Relations["Bill_VendorRef"])[0]["Name"].ToString();

                        if (dr.GetChildRows(ds.Relations["Bill_APAccountRef"]).Length > 0)
                            o.APAccount = dr.GetChildRows(ds.Relations["Bill_APAccountRef"])[0]["Name"].ToString();
                        if (dr.GetChildRows(ds.Relations["Bill_Line"]).Length > 1)
                        {
                        }
                        else if (dr.GetChildRows(ds.Relations["Bill_Line"]).Length == 1)
                        {
                        }
                        table.Rows.Add(o);
                    }
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error("Error parsing result.", ex);
            }
        }

        /// <summary>
        /// Follows the same filter-building and count-then-page flow as GetBills, but vendorref is
        /// a LIKE on the escaped value rather than a name lookup. Results go into a BillsDataTable
        /// through ParseVendorCreditResponse. An exception on a page, or a page adding no rows,
        /// sets returncount to 0, which ends the loop and returns the rows collected so far.
        /// </summary>
        public BillsDataTable GetVendorCredits(string[] filters, string[] filtervalues)
        {
            Logger.log.Debug("Getting Invoices");
            BillsDataTable Bills = new BillsDataTable();
            string whereclause = string.Empty;
            for (int ifilter = 0; ifilter < filters.Length; ifilter++)
            {
                switch (filters[ifilter].ToLower())
                {
                    case "startdate":
                        whereclause += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[ifilter]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        whereclause += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[ifilter]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        whereclause += string.Format(" DocNumber like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                    case "txnid":
                        whereclause += string.Format(" Id like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                    case "balance":
                        whereclause += string.Format(" Balance > '0' and ");
                        break;
                    case "vendorref":
                        whereclause += string.Format(" VendorRef like '{0}' and ", filtervalues[ifilter]?.Replace("'", @"\'"));
                        break;
                    // Unrecognized filter names add nothing to the clause.
                    default:

                        break;
                }
            }
            if (whereclause.Length > 0)
                whereclause = whereclause.Substring(0, whereclause.Length - 4);
            else
                whereclause = " docnumber like '%' ";

            string query = string.Format(VENDORCREDITQUERYCOUNT
                , QBOSession.AccessToken.Realm
                , whereclause
                , isProduction ? productionUrlBase : sandboxUrlBase);
            string results = QBOSession.Request().Get().ForUrl(query).ToString();
            int returncount = GetReturnCount(results);
            Logger.log.Info("Getting VendorCredits-Retrieving:" + returncount.ToString());

            int startline = 1;
            while (Bills.Count < returncount)
            {
                try
                {
                    startline = Bills.Count + 1;

                    string currentquery = string.Format(VENDORCREDITQUERY
                        , QBOSession.AccessToken.Realm
                        , whereclause
                        , isProduction ? productionUrlBase : sandboxUrlBase
                        , startline);
                    Logger.log.Debug("Getting GetVendorCredit-URL:" + currentquery);

                    var xmlresult = QBOSession.Request().Get().ForUrl(currentquery).ToString();
                    string cleanxmlstring = new string(xmlresult.Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                    Logger.log.Debug("Getting VendorCredits-Response:" + Environment.NewLine + cleanxmlstring);
                    ParseVendorCreditResponse(cleanxmlstring
                                        , Bills);
                    // A page that adds no rows leaves Bills.Count below startline; for example,
                    // Count 0 after the first request is below 1, so the loop ends.
                    if (Bills.Count < startline)
                        returncount = 0;
                }
                catch (Exception)
                {
                    // The exception itself is not logged here; only the fixed message is written
                    // before the loop ends.
                    log.Error("Error Parsing Vendor Credit.  Setting Number return count to exit.  ");
                    returncount = 0;
                }
            }

            Logger.log.Info("Getting VendorCredits-Returned:" + Bills.Count.ToString());
            return Bills;
        }
    }
}
