/*
 * Turns XML replies from QuickBooks Online into rows of the program's DataTables, and builds
 * journal-entry line markup from the program's journal lines. Each parser loads the reply into a
 * DataSet with ReadXml. It treats a "Fault" table as an error reply. It then walks the rows of the
 * entity table, reaching nested elements such as addresses, phones and metadata through the
 * parent-child relations that ReadXml infers. The generic parsers take a two-column rowMapper
 * array that pairs target column names with reply column names. BuildJournalLines looks up ids in
 * the shared dvClasses and dvAccounts views and hands each line to BuildJournalLine.
 */
using System;
using System.Data;
using System.Reflection;
using System.Windows.Forms;
using System.IO;
using System.Xml;
using System.Web;
using System.Linq;

using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonFucntions;
using VelvoTix.CommonClasses.CommonDataObjects;
using VelvoTix.CommonClasses.CommonTables;

using AcctingBaseClass;

namespace QuickBooksOnline
{
    /// <summary>
    /// QBOProvider encapsulates the connection to QBO
    /// </summary>
    public partial class QBOProvider : AcctSoftBaseClass
    {
        #region Fields

        /// <summary>
        /// Returns true as soon as one TimeActivity in the reply matches rowToMatch on duration, on
        /// class when rowToMatch has one, and on employee when the reply has employee refs. Returns
        /// false for a fault reply, a reply with no TimeActivity elements, a parse error, or when
        /// no row matches.
        /// </summary>
        private bool TimeActivityMatch(string xmlResponse, DataRow rowToMatch)
        {
            Logger.log.Debug("Enter Parse Bill Response");

            // Reset to true for each reply row, so after the loop this holds only the last row's
            // result. When no row matched, that result is false.
            bool retVal = true;
            try
            {
                // Setting XmlResolver to null before ReadXml stops the reader from resolving
                // external resources named in the reply.
                XmlTextReader sr = new XmlTextReader(new StringReader(xmlResponse));
                sr.XmlResolver = null;
                DataSet workspace = new DataSet();
                workspace.ReadXml(sr);
                workspace.AcceptChanges();

                // ReadXml builds a table for each element name it sees, so a "Fault" table means
                // QBO returned an error document.
                if (!workspace.Tables.Contains("Fault") && workspace.Tables.Contains("TimeActivity"))
                {
                    foreach (DataRow dr in workspace.Tables["TimeActivity"].Rows)
                    {
                        double hours = 0;
                        double minutes = 0;
                        // Each candidate row starts out matching, and any one failed check below
                        // clears it.
                        retVal = true;

                        // A missing or empty Hours or Minutes value counts as 0, so a reply with
                        // only Minutes=45 is compared as 0 hours 45 minutes.
                        if (dr.Table.Columns.Contains("Hours") && !string.IsNullOrEmpty(dr["Hours"].ToString()))
                        {
                            hours = Double.Parse(dr["Hours"].ToString());
                        }
                        if (dr.Table.Columns.Contains("Minutes") && !string.IsNullOrEmpty(dr["Minutes"].ToString()))
                        {
                            minutes = Double.Parse(dr["Minutes"].ToString());
                        }

                        // The expected duration is rounded to whole minutes, with 30 seconds or
                        // more rounding up. For example, 1 day 2:14:30 gives expMinutes 15, and
                        // the next line gives expHours 26, because days are folded into hours.
                        double expMinutes = ((TimeSpan)rowToMatch["Duration"]).Seconds >= 30 ? ((TimeSpan)rowToMatch["Duration"]).Minutes + 1 : ((TimeSpan)rowToMatch["Duration"]).Minutes;
                        double expHours = ((TimeSpan)rowToMatch["Duration"]).Hours + (((TimeSpan)rowToMatch["Duration"]).Days * 24);

                        // Both parts must equal the reply exactly; a reply of 26 hours 14 minutes
                        // fails against the example above.
                        if (expHours != hours || expMinutes != minutes)
                            retVal = false;

                        // Class is compared only when rowToMatch has a ClassRef column with a
                        // non-empty value. A reply row with no ClassRef child then yields an empty
                        // name and fails the match.
                        if (rowToMatch.Table.Columns.Contains("ClassRef") && !string.IsNullOrEmpty(rowToMatch["ClassRef"].ToString()))
                        {
                            string actClass = string.Empty;
                            // The child rows come from the relation that ReadXml infers between
                            // the TimeActivity element and its nested ClassRef element; only the
                            // first one's Name is used.
                            if (dr.GetChildRows("TimeActivity_ClassRef").Length != 0)
                                actClass = dr.GetChildRows("TimeActivity_ClassRef")[0]["Name"].ToString();
                            if (!actClass.Equals(rowToMatch["ClassRef"].ToString()))
                                retVal = false;
                        }

                        // The employee check runs only when some element in the reply produced the
                        // EmployeeRef relation. The check compares the Name of that reference with
                        // rowToMatch["Employee"].
                        if (workspace.Relations.Contains("TimeActivity_EmployeeRef"))
                        {
                            string actEmp = string.Empty;
                            if (dr.GetChildRows("TimeActivity_EmployeeRef").Length != 0)
                                actEmp = dr.GetChildRows("TimeActivity_EmployeeRef")[0]["Name"].ToString();
                            if (!actEmp.Equals(rowToMatch["Employee"].ToString()))
                                retVal = false;
                        }

                        // Returns on the first full match, so any later rows in the reply are not
                        // examined.
                        if (retVal)
                        {
                            return true;
                        }
                    }
                }
                else
                {
                    retVal = false;
                }
            }
            catch (Exception ex)
            {
                // Any exception, including a cast failure when Duration is not a TimeSpan, is
                // logged and turned into a false result instead of being thrown.
                Logger.log.Error("Error parsing result.", ex);
                retVal = false;
            }
            return retVal;
        }
        
        /// <summary>
        /// Appends one BillsRow to the given table for each VendorCredit element in the reply. It
        /// fills id, date, amount, and, where present, doc number, note, vendor name and AP account
        /// name. Unlike the list parsers, it rethrows errors after logging them.
        /// </summary>
        private static void ParseVendorCreditResponse(string xmlResponse, CommonTables.BillsDataTable table)
        {
            Logger.log.Debug("Enter Parse Bill Response");

            // ReadXml runs before the try block, so malformed XML propagates to the caller without
            // the error log written below.
            XmlTextReader sr = new XmlTextReader(new StringReader(xmlResponse));
            sr.XmlResolver = null;
            DataSet workspace = new DataSet();
            workspace.ReadXml(sr);
            workspace.AcceptChanges();

            try
            {
                if (!workspace.Tables.Contains("Fault"))
                {
                    CommonTables.BillsRow row;

                    // If the reply holds no VendorCredit element, the table lookup yields null and
                    // the loop throws. The catch below logs that and rethrows it.
                    foreach (DataRow dr in workspace.Tables["VendorCredit"].Rows)
                    {
                        row = table.NewBillsRow();

                        // Id, TxnDate and TotalAmt are read without a column check, so a reply
                        // lacking any of them throws and stops the whole parse.
                        row.TxnID = dr["Id"].ToString();
                        row.DateAdd = dr["TxnDate"].ToString();
                        // decimal.Parse uses the invariant culture, so a reply amount such as
                        // "12.50" parses the same under any current culture.
                        row.Amount = decimal.Parse(dr["TotalAmt"].ToString(), System.Globalization.CultureInfo.InvariantCulture);

                        Logger.log.Info("VendorCredit-Parsed Amount");

                        if (dr.Table.Columns.Contains("DocNumber"))
                        {
                            row.RefNo = dr["DocNumber"].ToString();
                            Logger.log.Info("VendorCredit-Parsed DocNumber");
                        }

                        if (dr.Table.Columns.Contains("PrivateNote"))
                        {
                            row.Memo = dr["PrivateNote"].ToString();
                            Logger.log.Info("VendorCredit-Parsed PrivateNote");
                        }

                        // Vendor and AP account are looked up through the "VendorCredit_…"
                        // relations that ReadXml infers for VendorCredit elements.
                        if (workspace.Relations.Contains("VendorCredit_VendorRef"))
                        {
                            // Only the first VendorRef child is used, and its Name, not its id, is
                            // stored in Vendor.
                            if (dr.GetChildRows(workspace.Relations["VendorCredit_VendorRef"]).Length != 0)
                            {
                                row.Vendor = dr.GetChildRows(workspace.Relations["VendorCredit_VendorRef"])[0]["Name"].ToString();
                                Logger.log.Info("VendorCredit-Parsed Bill_VendorRef");
                            }
                        }

                        if (workspace.Relations.Contains("VendorCredit_APAccountRef"))
                        {
                            if (dr.GetChildRows(workspace.Relations["VendorCredit_APAccountRef"]).Length != 0)
                            {
                                row.APAccount = dr.GetChildRows(workspace.Relations["VendorCredit_APAccountRef"])[0]["Name"].ToString();
                                Logger.log.Info("VendorCredit-Parsed Bill_APAccountRef");
                            }
                        }

                        // Rows are added one at a time. If a later element throws, the rows added
                        // so far stay in the table without AcceptChanges having run.
                        table.Rows.Add(row);
                    }

                    // AcceptChanges marks every added row as unchanged once the whole reply has
                    // parsed.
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
                throw;
            }
        }

        #endregion

        #region AccountingProvider functions
        /// <summary>
        /// These three overrides report to the base class that bill payments, payments and
        /// undeposited funds are not available through this provider.
        /// </summary>
        public override bool SupportsBillPayments() { return false; }
        public override bool SupportsPayments() { return false; }
        public override bool SupportsUndepositedFunds() { return false; }

        /// <summary>
        /// Builds the concatenated journal-line markup for every row of journallines, in table
        /// order. Each row is resolved to a class id and an account id through the shared dvClasses
        /// and dvAccounts views, and the result is passed to BuildJournalLine.
        /// </summary>
        private string BuildJournalLines(CommonTables.JournalLineDataTable journallines)
        {
            log.Debug("Enter:" + MethodBase.GetCurrentMethod().Name);
            // Each line's markup is appended to this string, and the full string is returned to
            // the caller.
            string JELines = string.Empty;
            double Amount = 0;
            string acctName = string.Empty;
            string entityName = string.Empty;

            string classId = string.Empty;
            // cusId and entityName are never changed in the loop, so every line is built with
            // customer id 0 and an empty entity name.
            int cusId = 0;
            int AcctId = 0;
            // Sequence numbers the lines from 1 upward; three journal rows get 1, 2 and 3.
            int Sequence = 1;
            string className = string.Empty;
            foreach (CommonTables.JournalLineRow jl in journallines)
            {
                // A positive debit becomes a negative amount, and any other row uses its credit as
                // a positive amount. For example, DebitAmount 100 gives -100, while DebitAmount 0
                // with CreditAmount 40 gives 40.
                Amount = jl.DebitAmount > 0.0M ? -(double) jl.DebitAmount : (double)jl.CreditAmount;

                if (!string.IsNullOrEmpty(jl.ClassRef))
                {
                    className = jl.ClassRef;
                    // This changes the RowFilter of the shared dvClasses view, and the filter
                    // stays set after this method returns. The name goes through FilterSafeString
                    // before it is placed inside the quoted filter.
                    dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(className) + "'";
                    // The first filtered row supplies the id. If no class matches, indexing row 0
                    // throws, and the exception leaves this method.
                    classId = dvClasses[0]["Id"].ToString();
                }
                else
                {
                    // A line without a class is sent with class id "0" and an empty class name.
                    classId = "0";
                    className = string.Empty;
                }
                acctName = jl.AccountRef;
                // This changes the RowFilter of the shared dvAccounts view in the same way. The
                // account must exist, because row 0 is read without a check and its ID must parse
                // as an int.
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(acctName) + "'";
                AcctId = Int32.Parse(dvAccounts[0]["ID"].ToString());
                // Memo, account name, entity name and class name are HTML-encoded before they are
                // placed in markup; the numeric ids are passed as they are.
                JELines += BuildJournalLine(Amount, Sequence, HttpUtility.HtmlEncode(jl.Memo), HttpUtility.HtmlEncode(acctName), AcctId,
                                            HttpUtility.HtmlEncode(entityName), cusId, HttpUtility.HtmlEncode(className), classId);
                Sequence++;

            }
            log.Debug("Exit:" + MethodBase.GetCurrentMethod().Name);
            return JELines;
        }

        /// <summary>
        /// Generic list parser. For each row of the reply table named tableName, it adds a row to
        /// table, copies the column pairs from rowMapper, and computes SubLevel and the creation
        /// and modification dates. Errors after loading are logged and swallowed, so the caller
        /// cannot tell a partial result from a full one.
        /// </summary>
        private static void ParseResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Response");

            XmlTextReader sr = new XmlTextReader(new StringReader(xmlResponse));
            sr.XmlResolver = null;
            DataSet workspace = new DataSet();
            // ReadXml sits outside the try, so malformed XML is thrown to the caller rather than
            // logged.
            workspace.ReadXml(sr);

            try
            {
                if (!workspace.Tables.Contains("Fault"))
                {
                    DataRow row;
                    // i counts entity rows so that the matching MetaData row can be picked by
                    // position below.
                    int i = 0;

                    // If the reply has no table named tableName, this lookup yields null. The loop
                    // then throws, and the catch only logs it.
                    foreach (DataRow dr in workspace.Tables[tableName].Rows)
                    {
                        row = table.NewRow();
                        // rowMapper is an n-by-2 array, so Length / 2 is the number of pairs;
                        // [j,0] names the target column and [j,1] names the reply column. For
                        // example, {{"Name","Name"},{"ListID","Id"}} has Length 4 and gives 2
                        // pairs.
                        for (int j = 0; j < rowMapper.Length / 2; j++)
                        {
                            // A pair is copied only when both the reply column and the target
                            // column exist, so unmatched pairs are skipped silently.
                            if (workspace.Tables[tableName].Columns.Contains(rowMapper[j, 1]) && row.Table.Columns.Contains(rowMapper[j, 0]))
                            {
                                row[rowMapper[j, 0]] = dr[rowMapper[j, 1]];
                            }
                        }
                        if (table.Columns.Contains("SubLevel"))
                        {
                            // SubLevel is the number of ':' separators in FullName, or 0 when the
                            // table has no FullName column. For example, "Parent:Child:Grandchild"
                            // splits into 3 parts, giving SubLevel 2.
                            row["SubLevel"] = table.Columns.Contains("FullName") ? row["FullName"].ToString().Split(':').Length - 1 : 0;
                        }

                        if (row.Table.Columns.Contains("CreationDate"))
                        {
                                // The MetaData row is chosen by position, so this relies on the
                                // reply listing exactly one MetaData element per entity, in the
                                // same order as the entities.
                                row["CreationDate"] = workspace.Tables["MetaData"].Rows[i]["CreateTime"];
                        }
                        if (row.Table.Columns.Contains("ModificationDate"))
                        {
                                row["ModificationDate"] = workspace.Tables["MetaData"].Rows[i]["LastUpdatedTime"];
                        }
                        i++;

                        table.Rows.Add(row);
                    }
                    // AcceptChanges runs only when every row parsed. An exception part way through
                    // leaves the rows added so far in the Added state.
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
        /// Parses Employee replies the same way as ParseResponse for the mapped columns. It then
        /// fills AccountNumber, dates, email, name on check, phone and address from the employee's
        /// nested elements, which it reaches through the Employee_ relations.
        /// </summary>
        private static void ParseEmployeeResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Response");

            XmlTextReader sr = new XmlTextReader(new StringReader(xmlResponse));
            sr.XmlResolver = null;
            DataSet workspace = new DataSet();
            workspace.ReadXml(sr);

            try
            {
                if (!workspace.Tables.Contains("Fault"))
                {
                    DataRow row;
                    // i is incremented per row below but never read in this method.
                    int i = 0; 

                    foreach (DataRow dr in workspace.Tables[tableName].Rows)
                    {
                        row = table.NewRow();
                        for (int j = 0; j < rowMapper.Length / 2; j++)
                        {
                            if (workspace.Tables[tableName].Columns.Contains(rowMapper[j, 1]) && row.Table.Columns.Contains(rowMapper[j, 0]))
                            {
                                row[rowMapper[j, 0]] = dr[rowMapper[j, 1]];
                            }
                        }
                        // EmployeeNumber is copied into AccountNumber in addition to the rowMapper
                        // pairs, when both columns exist.
                        if (workspace.Tables[tableName].Columns.Contains("EmployeeNumber") && row.Table.Columns.Contains("AccountNumber"))
                        {
                            row["AccountNumber"] = dr["EmployeeNumber"];
                        }

                        if (table.Columns.Contains("SubLevel"))
                        {
                            row["SubLevel"] = table.Columns.Contains("FullName") ? row["FullName"].ToString().Split(':').Length - 1 : 0;
                        }

                        // Dates come from the employee's own MetaData child through the inferred
                        // relation, not by position as in ParseResponse. Each relation looked up
                        // by name here must exist in the inferred schema; if the reply has no such
                        // child elements at all, the lookup is null and the outer catch ends the
                        // parse.
                        if (dr.GetChildRows(workspace.Relations["Employee_MetaData"]).Length != 0)
                        {
                            if (row.Table.Columns.Contains("CreationDate"))
                            {
                                row["CreationDate"] = dr.GetChildRows(workspace.Relations["Employee_MetaData"])[0]["CreateTime"];
                            }
                            if (row.Table.Columns.Contains("ModificationDate"))
                            {
                                row["ModificationDate"] = dr.GetChildRows(workspace.Relations["Employee_MetaData"])[0]["LastUpdatedTime"];
                            }
                        }
                        // Email, Phone, NameOnCheck and the address columns are written without
                        // checking that the target table has them, so the target table must
                        // provide these columns.
                        if (dr.GetChildRows(workspace.Relations["Employee_PrimaryEmailAddr"]).Length != 0)
                            row["Email"] = dr.GetChildRows(workspace.Relations["Employee_PrimaryEmailAddr"])[0]["Address"];

                        if (dr.Table.Columns.Contains("PrintOnCheckName"))
                        {
                            row["NameOnCheck"] = dr["PrintOnCheckName"];
                        }

                        if (dr.GetChildRows(workspace.Relations["Employee_PrimaryPhone"]).Length != 0)
                            row["Phone"] = dr.GetChildRows(workspace.Relations["Employee_PrimaryPhone"])[0]["FreeFormNumber"];

                        if (dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"]).Length != 0)
                        {
                            // Address errors are swallowed here, so a failure in one address field
                            // leaves the remaining address fields of that row unset while the row
                            // is still added.
                            try
                            {
                                // The reply's address lines shift down by one: Line1 goes to
                                // Addr2, Line2 goes to Addr3, and CountrySubDivisionCode goes to
                                // State. Each missing part becomes an empty string.
                                if (dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("Line1"))
                                    row["Addr2"] = dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0]["Line1"];
                                else
                                    row["Addr2"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("Line2"))
                                    row["Addr3"] = dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0]["Line2"];
                                else
                                    row["Addr3"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("City"))
                                    row["City"] = dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0]["City"];
                                else
                                    row["City"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                    row["State"] = dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0]["CountrySubDivisionCode"];
                                else
                                    row["State"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("PostalCode"))
                                    row["PostalCode"] = dr.GetChildRows(workspace.Relations["Employee_PrimaryAddr"])[0]["PostalCode"];
                                else
                                    row["PostalCode"] = string.Empty;
                            }
                            catch (Exception)
                            {
                            }
                        }
                        else
                        {
                            // Without a PrimaryAddr child, the address columns are set to empty
                            // strings instead of being left as DBNull.
                            row["Addr1"] = string.Empty;
                            row["Addr2"] = string.Empty;
                            row["City"] = string.Empty;
                            row["State"] = string.Empty;
                            row["PostalCode"] = string.Empty;
                        }
                        i++;
                        table.Rows.Add(row);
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
        /// Parses Customer replies for a customer/job list. It copies the rowMapper pairs and
        /// SubLevel, then adds dates, email, phone and the billing address from nested elements,
        /// which it reaches through the Customer_ relations.
        /// </summary>
        private static void ParseCustomerJobResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Response");

            XmlTextReader sr = new XmlTextReader(new StringReader(xmlResponse));
            sr.XmlResolver = null;
            DataSet workspace = new DataSet();
            workspace.ReadXml(sr);

            try
            {
                if (!workspace.Tables.Contains("Fault"))
                {
                    DataRow row;
                    int i = 0;

                    foreach (DataRow dr in workspace.Tables[tableName].Rows)
                    {
                        row = table.NewRow();
                        for (int j = 0; j < rowMapper.Length / 2; j++)
                        {
                            if (workspace.Tables[tableName].Columns.Contains(rowMapper[j, 1]) && row.Table.Columns.Contains(rowMapper[j, 0]))
                            {
                                row[rowMapper[j, 0]] = dr[rowMapper[j, 1]];
                            }
                        }

                        // For customer jobs, FullName holds the parent path, so a job
                        // "Smith:Kitchen" gets SubLevel 1 and a top-level customer gets 0.
                        if (table.Columns.Contains("SubLevel"))
                        {
                            row["SubLevel"] = table.Columns.Contains("FullName") ? row["FullName"].ToString().Split(':').Length - 1 : 0;
                        }

                        // As in the employee parser, every named Customer_ relation is expected to
                        // exist in the inferred schema. A reply lacking all elements of one kind
                        // makes the lookup null, and the outer catch ends the parse.
                        if (dr.GetChildRows(workspace.Relations["Customer_MetaData"]).Length != 0)
                        {
                            if (row.Table.Columns.Contains("CreationDate"))
                            {
                                row["CreationDate"] = dr.GetChildRows(workspace.Relations["Customer_MetaData"])[0]["CreateTime"];
                            }
                            if (row.Table.Columns.Contains("ModificationDate"))
                            {
                                row["ModificationDate"] = dr.GetChildRows(workspace.Relations["Customer_MetaData"])[0]["LastUpdatedTime"];
                            }
                        }
                        if (dr.GetChildRows(workspace.Relations["Customer_PrimaryEmailAddr"]).Length != 0)
                            row["Email"] = dr.GetChildRows(workspace.Relations["Customer_PrimaryEmailAddr"])[0]["Address"];

                        if (dr.GetChildRows(workspace.Relations["Customer_PrimaryPhone"]).Length != 0)
                            row["Phone"] = dr.GetChildRows(workspace.Relations["Customer_PrimaryPhone"])[0]["FreeFormNumber"];

                        // The billing address maps Line1 to BillAddr2, Line2 to BillAddr3, City to
                        // BillCity, CountrySubDivisionCode to BillState, PostalCode to
                        // BillPostalCode and Country to Country. Each part the reply lacks becomes
                        // an empty string.
                        if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"]).Length != 0)
                        {
                            if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line1"))
                                row["BillAddr2"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["Line1"];
                            else
                                row["BillAddr2"] = string.Empty;
                            if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line2"))
                                row["BillAddr3"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["Line2"];
                            else
                                row["BillAddr3"] = string.Empty;
                            if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("City"))
                                row["BillCity"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["City"];
                            else
                                row["BillCity"] = string.Empty;
                            if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                row["BillState"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["CountrySubDivisionCode"];
                            else
                                row["BillState"] = string.Empty;
                            if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("PostalCode"))
                                row["BillPostalCode"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["PostalCode"];
                            else
                                row["BillPostalCode"] = string.Empty;
                            if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Country"))
                                row["Country"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["Country"];
                            else
                                row["Country"] = string.Empty;
                        }
                        else
                        {
                            // Without a BillAddr child, the billing columns are filled with empty
                            // strings.
                            row["BillAddr1"] = string.Empty;
                            row["BillAddr2"] = string.Empty;
                            row["BillCity"] = string.Empty;
                            row["BillState"] = string.Empty;
                            row["BillPostalCode"] = string.Empty;
                            row["Country"] = string.Empty;
                        }
                        i++;
                        table.Rows.Add(row);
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
        /// Parses Vendor replies into a name list. It copies the rowMapper pairs and takes Name
        /// from DisplayName. It adds first and last name, phones, email, name on check and the
        /// billing address, and tags each row with TypeOfQBObject "Vendor". Each vendor is parsed
        /// in its own try, so one bad element is logged and skipped while the rest are still added.
        /// </summary>
        private static void ParseVendorResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Response");

            XmlTextReader sr = new XmlTextReader(new StringReader(xmlResponse));
            sr.XmlResolver = null;
            DataSet workspace = new DataSet();
            workspace.ReadXml(sr);
            // i starts at 1 and is incremented per added row, but it is never read in this method.
            int i = 1;

            try
            {
                if (!workspace.Tables.Contains("Fault"))
                {
                    DataRow row;

                    foreach (DataRow dr in workspace.Tables[tableName].Rows)
                    {
                        // This per-row try means one vendor's failure skips only that vendor.
                        // AcceptChanges still runs for the rows that did parse.
                        try
                        {
                            row = table.NewRow();
                            for (int j = 0; j < rowMapper.Length / 2; j++)
                            {
                                // Only the reply side of each pair is checked, so a pair naming a
                                // target column absent from table throws and drops that vendor
                                // row.
                                if (workspace.Tables[tableName].Columns.Contains(rowMapper[j, 1]))
                                {
                                    row[rowMapper[j, 0]] = dr[rowMapper[j, 1]];
                                }
                            }
                            // Name always comes from DisplayName, and it overrides any Name value
                            // copied by rowMapper.
                            row["Name"] = dr["DisplayName"];

                            // First and last names are set only when the reply has a non-null
                            // value, so they otherwise keep the column default.
                            if (dr.Table.Columns.Contains("GivenName") && dr["GivenName"] != System.DBNull.Value)
                            {
                                row["FirstName"] = dr["GivenName"];
                            }
                            if (dr.Table.Columns.Contains("FamilyName") && dr["FamilyName"] != System.DBNull.Value)
                            {
                                row["LastName"] = dr["FamilyName"];
                            }

                            // The phone relation is named "Vendor_PrimaryPhone", with the "Vendor_"
                            // prefix that the other relations use.
                            if (dr.GetChildRows(workspace.Relations["Vendor_PrimaryPhone"]).Length != 0)
                            {
                                // A phone child whose FreeFormNumber is DBNull leaves Phone unset,
                                // and the same holds for MobilePhone.
                                if (dr.GetChildRows(workspace.Relations["Vendor_PrimaryPhone"])[0]["FreeFormNumber"] != System.DBNull.Value)
                                    row["Phone"] = dr.GetChildRows(workspace.Relations["Vendor_PrimaryPhone"])[0]["FreeFormNumber"];
                            }
                            if (dr.GetChildRows(workspace.Relations["Vendor_Mobile"]).Length != 0)
                            {
                                if (dr.GetChildRows(workspace.Relations["Vendor_Mobile"])[0]["FreeFormNumber"] != System.DBNull.Value)
                                    row["MobilePhone"] = dr.GetChildRows(workspace.Relations["Vendor_Mobile"])[0]["FreeFormNumber"];
                            }
                            if (dr.Table.Columns.Contains("PrintOnCheckName"))
                            {
                                // PrintOnCheckName is written both to BillAddr1 and to
                                // NameOnCheck, so BillAddr1 carries the payee name while the
                                // street lines start at BillAddr2.
                                row["BillAddr1"] = dr["PrintOnCheckName"];
                                row["NameOnCheck"] = dr["PrintOnCheckName"];
                            }

                            if (dr.GetChildRows(workspace.Relations["Vendor_PrimaryEmailAddr"]).Length != 0)
                                row["Email"] = dr.GetChildRows(workspace.Relations["Vendor_PrimaryEmailAddr"])[0]["Address"];
                            if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"]).Length != 0)
                            {
                                // The address ID is kept in BillAddrID, or set to an empty string
                                // when the reply has none.
                                if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("ID"))
                                    row["BillAddrID"] = dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0]["ID"];
                                else
                                    row["BillAddrID"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("Line1"))
                                    row["BillAddr2"] = dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0]["Line1"];
                                else
                                    row["BillAddr2"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("Line2"))
                                    row["BillAddr3"] = dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0]["Line2"];
                                else
                                    row["BillAddr3"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("City"))
                                    row["BillCity"] = dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0]["City"];
                                else
                                    row["BillCity"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                    row["BillState"] = dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0]["CountrySubDivisionCode"];
                                else
                                    row["BillState"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("PostalCode"))
                                    row["BillPostalCode"] = dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0]["PostalCode"];
                                else
                                    row["BillPostalCode"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("Country"))
                                    row["Country"] = dr.GetChildRows(workspace.Relations["Vendor_BillAddr"])[0]["Country"];
                                else
                                    row["Country"] = string.Empty;
                            }
                            else
                            {
                                row["BillAddr1"] = string.Empty;
                                row["BillAddr2"] = string.Empty;
                                row["BillCity"] = string.Empty;
                                row["BillState"] = string.Empty;
                                row["BillPostalCode"] = string.Empty;
                                row["Country"] = string.Empty;
                            }

                            if (table.Columns.Contains("SubLevel"))
                            {
                                row["SubLevel"] = table.Columns.Contains("FullName") ? row["FullName"].ToString().Split(':').Length - 1 : 0;
                            }
                            // TypeOfQBObject records which kind of reply produced the row. The
                            // table must already have this column, since this method, unlike
                            // ParseCustomerResponse, does not add it.
                            row["TypeOfQBObject"] = "Vendor";
                            table.Rows.Add(row);
                            i++;
                        }
                        catch (Exception ex)
                        {
                            Logger.log.Error("Error parsing vendor return.", ex);
                        }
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
        /// Parses Customer replies into the same shape of name list as ParseVendorResponse and tags
        /// each row with TypeOfQBObject "Customer". It first adds the NameOnCheck and
        /// TypeOfQBObject columns if the table lacks them, and parses each customer in its own try.
        /// </summary>
        private static void ParseCustomerResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Customer Response");

            XmlTextReader sr = new XmlTextReader(new StringReader(xmlResponse));
            sr.XmlResolver = null;
            DataSet workspace = new DataSet();
            workspace.ReadXml(sr);

            // These columns are added before any row is created, so the rows made below already
            // have them; existing columns are left as they are.
            if (!table.Columns.Contains("NameOnCheck"))
                table.Columns.Add("NameOnCheck");
            if (!table.Columns.Contains("TypeOfQBObject"))
                table.Columns.Add("TypeOfQBObject");

            // i starts at 1 and is incremented per added row, but it is never read in this method.
            int i = 1;

            try
            {
                if (!workspace.Tables.Contains("Fault"))
                {
                    DataRow row;

                    foreach (DataRow dr in workspace.Tables[tableName].Rows)
                    {
                        try
                        {
                            row = table.NewRow();
                            for (int j = 0; j < rowMapper.Length / 2; j++)
                            {
                                // As in the vendor parser, only the reply column is checked, so a
                                // pair whose target column is missing throws and drops that
                                // customer row.
                                if (workspace.Tables[tableName].Columns.Contains(rowMapper[j, 1]))
                                {
                                    row[rowMapper[j, 0]] = dr[rowMapper[j, 1]];
                                }
                            }
                            row["Name"] = dr["DisplayName"];

                            if (dr.Table.Columns.Contains("GivenName") && dr["GivenName"] != System.DBNull.Value)
                            {
                                row["FirstName"] = dr["GivenName"];
                            }
                            if (dr.Table.Columns.Contains("FamilyName") && dr["FamilyName"] != System.DBNull.Value)
                            {
                                row["LastName"] = dr["FamilyName"];
                            }

                            // Only the Mobile phone is read here, and it is stored in MobilePhone
                            // when its FreeFormNumber is not DBNull.
                            if (dr.GetChildRows(workspace.Relations["Customer_Mobile"]).Length != 0)
                            {
                                if (dr.GetChildRows(workspace.Relations["Customer_Mobile"])[0]["FreeFormNumber"] != System.DBNull.Value)
                                    row["MobilePhone"] = dr.GetChildRows(workspace.Relations["Customer_Mobile"])[0]["FreeFormNumber"];
                            }

                            // As for vendors, the name on check is written to both BillAddr1 and
                            // NameOnCheck.
                            if (dr.Table.Columns.Contains("PrintOnCheckName"))
                            {
                                row["BillAddr1"] = dr["PrintOnCheckName"];
                                row["NameOnCheck"] = dr["PrintOnCheckName"];
                            }

                            if (dr.GetChildRows(workspace.Relations["Customer_PrimaryEmailAddr"]).Length != 0)
                                row["Email"] = dr.GetChildRows(workspace.Relations["Customer_PrimaryEmailAddr"])[0]["Address"];
                            // The billing address fields map the same way as in the vendor parser:
                            // ID to BillAddrID, Line1 and Line2 to BillAddr2 and BillAddr3, then
                            // city, state, postal code and country. Missing parts become empty
                            // strings.
                            if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"]).Length != 0)
                            {
                                if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("ID"))
                                    row["BillAddrID"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["ID"];
                                else
                                    row["BillAddrID"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line1"))
                                    row["BillAddr2"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["Line1"];
                                else
                                    row["BillAddr2"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line2"))
                                    row["BillAddr3"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["Line2"];
                                else
                                    row["BillAddr3"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("City"))
                                    row["BillCity"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["City"];
                                else
                                    row["BillCity"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                    row["BillState"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["CountrySubDivisionCode"];
                                else
                                    row["BillState"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("PostalCode"))
                                    row["BillPostalCode"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["PostalCode"];
                                else
                                    row["BillPostalCode"] = string.Empty;
                                if (dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Country"))
                                    row["Country"] = dr.GetChildRows(workspace.Relations["Customer_BillAddr"])[0]["Country"];
                                else
                                    row["Country"] = string.Empty;
                            }
                            else
                            {
                                row["BillAddr1"] = string.Empty;
                                row["BillAddr2"] = string.Empty;
                                row["BillCity"] = string.Empty;
                                row["BillState"] = string.Empty;
                                row["BillPostalCode"] = string.Empty;
                                row["Country"] = string.Empty;
                            }

                            if (table.Columns.Contains("SubLevel"))
                            {
                                row["SubLevel"] = table.Columns.Contains("FullName") ? row["FullName"].ToString().Split(':').Length - 1 : 0;
                            }
                            // The tag lets callers tell these rows apart from rows that
                            // ParseVendorResponse adds with "Vendor".
                            row["TypeOfQBObject"] = "Customer";
                            table.Rows.Add(row);
                            i++;
                        }
                        catch (Exception ex)
                        {
                            Logger.log.Error("Error parsing Customer return.", ex);
                        }
                    }
                    // AcceptChanges runs once after all customers, covering only the rows that
                    // were added successfully.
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

        #endregion
    }
}
