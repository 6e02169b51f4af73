/*
 * Converts XML query responses from the accounting web service into rows of the caller's
 * DataTables, and builds an XML fragment for an outgoing expense line. Each parser loads the
 * response into a DataSet with ReadXml, which turns nested elements into tables linked by
 * relations named Parent_Child; the parsers then walk those relations to pull values such as
 * reference names and address parts. A response that contains a Fault element is logged and adds
 * no rows; otherwise each entity row is mapped into a new row of the target table, and
 * AcceptChanges is called at the end so the added rows are marked Unchanged. GetReturnCount reads
 * the total count from a query response, and the CreateDisplayName overloads indent a
 * colon-separated name by its depth.
 */
using System;
using System.Linq;
using System.Xml;
using System.Data;
using System.Data.SqlClient;
using System.Text;
using System.Windows.Forms;
using System.Diagnostics;
using VelvoTix.CommonClasses;
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using System.Web;
using System.Security.Cryptography;
using System.IO;
using log4net;
using System.Security.Cryptography.X509Certificates;

namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2 : AcctingBaseClass.AcctSoftBaseClass
    {
        #region QBO Private Methods
        /// <summary>
        /// Appends one row to table for each element of the response's tableName table. rowMapper
        /// is an n×2 array: column 0 names the target column in table and column 1 names the source
        /// column in the response. A pair whose source column is absent from the response is
        /// skipped, and fixed name, phone, email, address and date fields are then filled by hand.
        /// </summary>
        private static void ParseCustomerResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Customer Response");

            // The XML is read before the try block, so malformed XML throws to the caller instead
            // of being logged.
            XmlTextReader reader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            DataSet ds = new DataSet();
            ds.ReadXml(reader);

            // Later steps write NameOnCheck and TypeOfQBObject on every row, so these columns are
            // added first when the caller's table lacks them; rows already in the table get DBNull
            // in a new column.
            if(!table.Columns.Contains("NameOnCheck"))
                table.Columns.Add("NameOnCheck");

            if(!table.Columns.Contains("TypeOfQBObject"))
                table.Columns.Add("TypeOfQBObject");

            int i = 1;
            try
            {
                // ReadXml creates a Fault table only when the response carries a Fault element, so
                // its presence is the error signal.
                if (!ds.Tables.Contains("Fault"))
                {
                    // If the response has no element named tableName, ds.Tables[tableName] is
                    // null; reading Rows then throws, and the outer catch logs it with no rows
                    // added.
                    foreach (DataRow r in ds.Tables[tableName].Rows)
                    {
                        try
                        {
                            DataRow y = table.NewRow();
                            // Length of a two-dimensional array counts every cell, so halving it
                            // gives the number of pairs; a 5×2 mapper has Length 10 and the loop
                            // runs j = 0 to 4.
                            for (int j = 0; j < (rowMapper.Length) / 2; j++)
                            {
                                if (ds.Tables[tableName].Columns.Contains(rowMapper[j, 1]))
                                {
                                    // The target column must exist in table; if it does not, the
                                    // indexer throws and the inner catch drops this customer.
                                    y[rowMapper[j, 0]] = r[rowMapper[j, 1]];
                                }
                            }
                            // DisplayName is read without a column check, so a response without it
                            // makes every customer fail in the inner catch.
                            y["Name"] = r["DisplayName"];

                            if (r.Table.Columns.Contains("GivenName") && r["GivenName"] != DBNull.Value)
                            {
                                y["FirstName"] = r["GivenName"];
                            }

                            if (r.Table.Columns.Contains("FamilyName") && r["FamilyName"] != DBNull.Value)
                            {
                                y["LastName"] = r["FamilyName"];
                            }

                            // GetChildRows returns an empty array when this customer has no Mobile
                            // element, so only the first mobile number with a value is copied.
                            if (r.GetChildRows(ds.Relations["Customer_Mobile"]).Length != 0)
                            {
                                if (r.GetChildRows(ds.Relations["Customer_Mobile"])[0]["FreeFormNumber"] != DBNull.Value)
                                    y["MobilePhone"] = r.GetChildRows(ds.Relations["Customer_Mobile"])[0]["FreeFormNumber"];
                            }

                            // PrintOnCheckName fills both BillAddr1 and NameOnCheck, so the bill
                            // address's own Line1 and Line2 move down into BillAddr2 and BillAddr3
                            // below.
                            if (r.Table.Columns.Contains("PrintOnCheckName"))
                            {
                                y["BillAddr1"] = r["PrintOnCheckName"];
                                y["NameOnCheck"] = r["PrintOnCheckName"];
                            }

                            if (r.GetChildRows(ds.Relations["Customer_PrimaryEmailAddr"]).Length != 0)
                                y["Email"] = r.GetChildRows(ds.Relations["Customer_PrimaryEmailAddr"])[0]["Address"];

                            // ReadXml creates a column only when some address in the whole
                            // response has that element, so each part checks the child table's
                            // columns and falls back to an empty string.
                            if (r.GetChildRows(ds.Relations["Customer_BillAddr"]).Length != 0)
                            {
                                if (r.GetChildRows(ds.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("ID"))
                                    y["BillAddrID"] = r.GetChildRows(ds.Relations["Customer_BillAddr"])[0]["ID"];
                                else
                                    y["BillAddrID"] = string.Empty;

                                if (r.GetChildRows(ds.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line1"))
                                    y["BillAddr2"] = r.GetChildRows(ds.Relations["Customer_BillAddr"])[0]["Line1"];
                                else
                                    y["BillAddr2"] = string.Empty;

                                if (r.GetChildRows(ds.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line2"))
                                    y["BillAddr3"] = r.GetChildRows(ds.Relations["Customer_BillAddr"])[0]["Line2"];
                                else
                                    y["BillAddr3"] = string.Empty;

                                if (r.GetChildRows(ds.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("City"))
                                    y["BillCity"] = r.GetChildRows(ds.Relations["Customer_BillAddr"])[0]["City"];
                                else
                                    y["BillCity"] = string.Empty;

                                if (r.GetChildRows(ds.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                    y["BillState"] = r.GetChildRows(ds.Relations["Customer_BillAddr"])[0]["CountrySubDivisionCode"];
                                else
                                    y["BillState"] = string.Empty;

                                if (r.GetChildRows(ds.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("PostalCode"))
                                    y["BillPostalCode"] = r.GetChildRows(ds.Relations["Customer_BillAddr"])[0]["PostalCode"];
                                else
                                    y["BillPostalCode"] = string.Empty;

                                if (r.GetChildRows(ds.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Country"))
                                    y["Country"] = r.GetChildRows(ds.Relations["Customer_BillAddr"])[0]["Country"];
                                else
                                    y["Country"] = string.Empty;

                            }
                            else
                            {
                                // When there is no billing address, BillAddrID and BillAddr3 are
                                // not assigned and keep the target table's default.
                                y["BillAddr1"] = string.Empty;
                                y["BillAddr2"] = string.Empty;
                                y["BillCity"] = string.Empty;
                                y["BillState"] = string.Empty;
                                y["BillPostalCode"] = string.Empty;
                                y["Country"] = string.Empty;
                            }

                            if (table.Columns.Contains("SubLevel"))
                            {
                                // SubLevel is the number of colons in FullName; for example
                                // "Parent:Child:Job" splits into 3 parts, giving SubLevel 2.
                                // Without a FullName column it is 0.
                                y["SubLevel"] = (table.Columns.Contains("FullName") ? y["FullName"].ToString().Split(':').Length - 1 : 0);
                            }
                            if (y.Table.Columns.Contains("CreationDate"))
                            {
                                // The MetaData child is indexed at [0] without a length check, so
                                // a customer lacking MetaData throws here and is skipped by the
                                // inner catch.
                                y["CreationDate"] = r.GetChildRows(ds.Relations["Customer_MetaData"])[0]["CreateTime"];
                            }
                            if (y.Table.Columns.Contains("ModificationDate"))
                            {
                                y["ModificationDate"] = r.GetChildRows(ds.Relations["Customer_MetaData"])[0]["LastUpdatedTime"];
                            }
                            y["TypeOfQBObject"] = "Customer";
                            table.Rows.Add(y);

                            i += 1;
                        }
                        catch (Exception ex)
                        {
                            // A failure on one customer is logged and the loop moves on; rows
                            // added before it stay in the table.
                            Logger.log.Error("Error parsing Customer return.", ex);
                        }
                    }
                    // Marks every added row Unchanged, so a later GetChanges on this table does
                    // not report them as new.
                    table.AcceptChanges();
                }
                else
                {
                    Logger.log.Error("Fault found returned by QBO");

                }

            }
            catch (Exception ex)
            {
                // Exceptions are logged and not rethrown, so the caller gets back a table holding
                // whatever rows were added before the failure.
                Logger.log.Error("Error parsing result.", ex);
            }

        }

        /// <summary>
        /// Appends one row per purchase using the same rowMapper scheme as the customer parser,
        /// then fills payee, location, class and bank account from reference children, and flattens
        /// the purchase's lines into a pipe-separated TranItems string of "~"-joined key:value
        /// pairs.
        /// </summary>
        private static void ParsePurhcaseResponse(string xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            Logger.log.Debug("Enter Parse Response");

            //clean the string.  make sure there are no illegal control characters
            string cleanedString = new string(xmlResponse.Where(c => !char.IsControl(c)).ToArray());

            // char.IsControl also matches tab, carriage return and line feed, so line breaks
            // inside text values are removed along with other control characters.
            XmlTextReader reader = new XmlTextReader(new System.IO.StringReader(cleanedString));
            DataSet ds = new DataSet();
            ds.ReadXml(reader);

            try
            {
                if (!ds.Tables.Contains("Fault"))
                {
                    foreach (DataRow r in ds.Tables[tableName].Rows)
                    {
                        // The row is joined into text only when debug logging is on, so the string
                        // work is skipped otherwise.
                        if (Logger.log.IsDebugEnabled)
                        {
                            StringBuilder sb = new StringBuilder();
                            sb.AppendLine(string.Join(",", r.ItemArray));

                            Logger.log.Debug(string.Format("Parsing Purchase Row {0}", sb.ToString()));
                        }
                        try
                        {
                            DataRow x = table.NewRow();
                            for (int j = 0; j < (rowMapper.Length) / 2; j++)
                            {
                                if (ds.Tables[tableName].Columns.Contains(rowMapper[j, 1]))
                                {
                                    x[rowMapper[j, 0]] = r[rowMapper[j, 1]];
                                }
                            }

                            if (x["RefNo"] == null) x["RefNo"] = "";

                            // Each reference element becomes a child row; the first child's Name
                            // value is copied, and a purchase without that element leaves the
                            // column at its default.
                            if (r.GetChildRows(ds.Relations["Purchase_EntityRef"]).Length != 0)
                                x["Payee"] = r.GetChildRows(ds.Relations["Purchase_EntityRef"])[0]["Name"];
                            if (r.GetChildRows(ds.Relations["Purchase_DepartmentRef"]).Length != 0)
                                x["Location"] = r.GetChildRows(ds.Relations["Purchase_DepartmentRef"])[0]["Name"];
                            if (r.GetChildRows(ds.Relations["Purchase_ClassRef"]).Length != 0)
                                x["TranClass"] = r.GetChildRows(ds.Relations["Purchase_ClassRef"])[0]["Name"];
                            if (r.GetChildRows(ds.Relations["Purchase_AccountRef"]).Length != 0)
                                x["BankAcct"] = r.GetChildRows(ds.Relations["Purchase_AccountRef"])[0]["Name"];

                            //split
                            if (r.GetChildRows(ds.Relations["Purchase_Line"]).Length > 1)
                            {
                                x["Account"] = "-Split-";

                                for (int i = 0; i < r.GetChildRows(ds.Relations["Purchase_Line"]).Length; i++)
                                {
                                    // The Description column exists only if some line in the
                                    // response has one; a line without a value gives DBNull, whose
                                    // ToString is empty.
                                    string expenseMemo = (r.GetChildRows("Purchase_Line")[i].Table.Columns.Contains("Description") ? r.GetChildRows("Purchase_Line")[i]["Description"].ToString() : "");
                                    // On the first append TranItems is DBNull, which turns into an
                                    // empty string, so the list starts with no separator.
                                    x["TranItems"] = (x["TranItems"]?.ToString() + "Date:" + x["TranDate"].ToString() + "~ExpenseMemo:" + expenseMemo + "~Amount:" + r.GetChildRows("Purchase_Line")[i]["Amount"].ToString() + "|");
                                }

                            }
                            else if (r.GetChildRows(ds.Relations["Purchase_Line"]).Length != 0)
                            {
                                // A single line is read in detail, and its DetailType decides
                                // whether account or item fields are filled.
                                for (int i = 0; i < r.GetChildRows(ds.Relations["Purchase_Line"]).Length; i++)
                                {

                                    if (r.GetChildRows("Purchase_Line")[i]["DetailType"].ToString().Equals("AccountBasedExpenseLineDetail"))
                                    {
                                        // The detail and AccountRef children are indexed at [0]
                                        // unchecked, so a line missing either throws and the whole
                                        // purchase is dropped by the catch below.
                                        x["Account"] = r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_AccountRef")[0]["Name"];


                                        if (r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_ClassRef").Length != 0)
                                            x["TranClass"] = r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_ClassRef")[0]["Name"];

                                        if (r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_CustomerRef").Length != 0)
                                            x["CustomerJob"] = r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0].GetChildRows("AccountBasedExpenseLineDetail_CustomerRef")[0]["Name"];

                                        // Billable is only ever set to true here; other statuses
                                        // leave the table's default.
                                        if (r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_AccountBasedExpenseLineDetail")[0]["BillableStatus"].ToString() == "Billable")
                                            x["Billable"] = true;

                                        string memo = string.Empty;
                                        if (r.GetChildRows("Purchase_Line")[i].Table.Columns.Contains("Description"))
                                            memo = r.GetChildRows("Purchase_Line")[i]["Description"].ToString();

                                        // The amount written is the purchase-level Amount from the
                                        // mapper, read before the sign change below, so TranItems
                                        // holds the unsigned value.
                                        x["TranItems"] = (x["TranItems"]?.ToString() + "LineType:Account~Date:" + x["TranDate"].ToString() + "~Memo:" + memo + "~Amount:" + x["Amount"]?.ToString() + "|");
                                    }
                                    else if (r.GetChildRows("Purchase_Line")[i]["DetailType"].ToString().Equals("ItemBasedExpenseLineDetail"))
                                    {
                                        // ItemRef is taken from the item detail's first ItemRef
                                        // child without a length check, mirroring the account
                                        // branch.
                                        x["ItemRef"] = r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_ItemRef")[0]["Name"];

                                        if (r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_ClassRef").Length != 0)
                                            x["TranClass"] = r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_ClassRef")[0]["Name"];

                                        if (r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_CustomerRef").Length != 0)
                                            x["CustomerJob"] = r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_CustomerRef")[0]["Name"];

                                        if (r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0]["BillableStatus"].ToString() == "Billable")
                                            x["Billable"] = true;

                                        string quantity = string.Empty;
                                        if (r.GetChildRows("Purchase_Line")[i].GetChildRows("Line_ItemBasedExpenseLineDetail")[0].GetChildRows("ItemBasedExpenseLineDetail_Quantity").Length != 0)
                                            quantity = string.Format("~Quantity:{0}", "1");


                                        string memo = string.Empty;
                                        if (r.GetChildRows("Purchase_Line")[i].Table.Columns.Contains("Description"))
                                            memo = r.GetChildRows("Purchase_Line")[i]["Description"].ToString();

                                        x["TranItems"] = (x["TranItems"]?.ToString() + "LineType:Item~Date:" + x["TranDate"].ToString() + quantity + "~Memo:" + memo + "~Amount:" + x["Amount"]?.ToString() + "|");
                                    }
                                }
                            }

                            // Credit exists as a column only when some purchase in the response
                            // has it. A purchase whose Credit is not "true", including an empty
                            // value, gets its Amount negated, so 25.00 becomes -25.00; credit
                            // purchases stay positive.
                            if (ds.Tables[tableName].Columns.Contains("Credit"))
                            {
                                if (!r["Credit"].ToString().ToLower().Equals("true"))
                                    x["Amount"] = -decimal.Parse(x["Amount"].ToString());
                            }


                            // Every appended entry ends in "|", so removing the last character
                            // drops the trailing separator.
                            if (x["TranItems"].ToString().Length > 1)
                            {
                                x["TranItems"] = x["TranItems"].ToString().Substring(0, x["TranItems"].ToString().Length - 1);
                            }

                            table.Rows.Add(x);
                        }
                        catch (Exception e)
                        {
                            // The failing row's values go into the error log so the skipped
                            // purchase can be identified.
                            StringBuilder sb = new StringBuilder();
                            sb.AppendLine(string.Join(",", r.ItemArray));

                            Logger.log.Error(string.Format("Error parsing Purchase Row {0}", sb.ToString()), e);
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
        /// Reads the fixed "Deposit" table and maps it through the instance field depositRowMapper,
        /// which is why this parser is not static. Amount comes from TotalAmt, and payee, account
        /// and class are taken from the line only when the deposit has exactly one line.
        /// </summary>
        private void ParseDepositResponse(string xmlResponse, DataTable table)
        {
            Logger.log.Debug("Enter Parse Response");


            //clean the string.  make sure there are no illegal control characters
            string cleanedString = new string(xmlResponse.Where(c => !char.IsControl(c)).ToArray());

            XmlTextReader reader = new XmlTextReader(new System.IO.StringReader(cleanedString));
            DataSet ds = new DataSet();
            ds.ReadXml(reader);

            try
            {
                if (!ds.Tables.Contains("Fault"))
                {
                    foreach (DataRow r in ds.Tables["Deposit"].Rows)
                    {
                        if (Logger.log.IsDebugEnabled)
                        {
                            StringBuilder sb = new StringBuilder();
                            sb.AppendLine(string.Join(",", r.ItemArray));

                            Logger.log.Debug(string.Format("Parsing Deposit Row {0}", sb.ToString()));
                        }
                        try
                        {
                            DataRow x = table.NewRow();
                            // depositRowMapper follows the same two-column layout as rowMapper
                            // above: target column in position 0, source column in position 1.
                            for (int j = 0; j < (depositRowMapper.Length) / 2; j++)
                            {
                                if (ds.Tables["Deposit"].Columns.Contains(depositRowMapper[j, 1].ToString()))
                                {
                                    x[depositRowMapper[j, 0]] = r[depositRowMapper[j, 1]];
                                }
                            }
                            // TotalAmt is parsed with the current culture; a deposit without it
                            // throws and is skipped by the inner catch.
                            x["amount"] = decimal.Parse(r["TotalAmt"].ToString());


                            if (r.GetChildRows(ds.Relations["Deposit_DepositToAccountRef"]).Length != 0)
                                x["BankAcct"] = r.GetChildRows(ds.Relations["Deposit_DepositToAccountRef"])[0]["Name"];

                            x["TranType"] = "Deposit";


                            // With exactly one line, that line's DepositLineDetail child is taken
                            // at [0] unchecked, and its Entity, AccountRef and ClassRef names fill
                            // Payee, Account and TranClass when present.
                            if (r.GetChildRows(ds.Relations["Deposit_Line"]).Length == 1)
                            {
                                if (r.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_Entity").Length != 0)
                                    x["Payee"] = r.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_Entity")[0]["Name"];

                                if (r.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_AccountRef").Length != 0)
                                    x["Account"] = r.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_AccountRef")[0]["Name"];

                                if (r.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_ClassRef").Length != 0)
                                    x["TranClass"] = r.GetChildRows("Deposit_Line")[0].GetChildRows("Line_DepositLineDetail")[0].GetChildRows("DepositLineDetail_ClassRef")[0]["Name"];
                            }
                            else if (r.GetChildRows(ds.Relations["Deposit_Line"]).Length > 1)
                            {
                                // With several lines no per-line detail is copied and the account
                                // shows "-Split-"; a deposit with no lines leaves Account unset.
                                x["Account"] = "-Split-";
                            }

                            if (x["TranItems"].ToString().Length > 1)
                            {
                                x["TranItems"] = x["TranItems"].ToString().Substring(0, x["TranItems"].ToString().Length - 1);
                            }

                            table.Rows.Add(x);
                        }
                        catch (Exception e)
                        {
                            StringBuilder sb = new StringBuilder();
                            sb.AppendLine(string.Join(",", r.ItemArray));

                            Logger.log.Error(string.Format("Error parsing Purchase Row {0}", sb.ToString()), e);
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
        /// Turns each bill payment into one row with a negative Amount, a bank or credit-card
        /// account and a TranType. When GetBillPaymentDetails is set it also queries each linked
        /// bill or vendor credit through GetBills or GetVendorCredits and lists them in TranItems,
        /// which is why this method is an instance method.
        /// </summary>
        private void ParseBillPaymentResponse(string xmlResponse, string tableName, DataTable table)
        {
            Logger.log.Debug("Enter Parse Response");

            XmlTextReader reader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            DataSet ds = new DataSet();
            ds.ReadXml(reader);

            ds.AcceptChanges(); //prevents row already belongs to this error

            try
            {
                if (!ds.Tables.Contains("Fault"))
                {
                    foreach (DataRow r in ds.Tables[tableName].Rows)
                    {
                        // The pay type starts as Check and changes to CC only when a
                        // CreditCardPayment child is found.
                        string payType = "Check";

                        try
                        {
                            if (Logger.log.IsDebugEnabled)
                            {
                                StringBuilder sb = new StringBuilder();
                                sb.AppendLine(string.Join(",", r.ItemArray));

                                Logger.log.Debug(string.Format("Parsing Bill Payment Row {0}", sb.ToString()));
                            }

                            DataRow x = table.NewRow();
                            // Payments are stored as outflows: a TotalAmt of 120.00 becomes
                            // -120.00.
                            x["Amount"] = -decimal.Parse(r["TotalAmt"].ToString());

                            if (r.GetChildRows(ds.Relations["BillPayment_VendorRef"]).Length != 0)
                                x["Payee"] = r.GetChildRows(ds.Relations["BillPayment_VendorRef"])[0]["Name"];

                            // A zero-total payment is skipped with continue; the new row was never
                            // added, so nothing is left in the table for it.
                            if (decimal.Parse(r["TotalAmt"].ToString()) == decimal.Zero)
                            {
                                continue;
                            }

                            // For a check payment the bank account is the BankAccountRef under
                            // CheckPayment, reached through the child table's own ChildRelations.
                            if (r.GetChildRows(ds.Relations["BillPayment_CheckPayment"]).Length != 0)
                            {
                                x["BankAcct"] = r.GetChildRows(ds.Relations["BillPayment_CheckPayment"])[0].GetChildRows(ds.Relations["BillPayment_CheckPayment"].ChildTable.ChildRelations["CheckPayment_BankAccountRef"])[0]["Name"];
                            }
                            //else it's a credit card payment so we set the CC account
                            else if (r.GetChildRows(ds.Relations["BillPayment_CreditCardPayment"]).Length != 0)
                            {
                                x["BankAcct"] = r.GetChildRows(ds.Relations["BillPayment_CreditCardPayment"])[0].GetChildRows(ds.Relations["BillPayment_CreditCardPayment"].ChildTable.ChildRelations["CreditCardPayment_CCAccountRef"])[0]["Name"];

                                payType = "CC";
                            }


                            // TxnDate is parsed with the current culture; a value it cannot read
                            // sends the row to the catch below.
                            x["TranDate"] = DateTime.Parse(r["TxnDate"].ToString());

                            if (r.Table.Columns.Contains("DocNumber"))
                                x["RefNo"] = r["DocNumber"].ToString();

                            if (r.Table.Columns.Contains("PrivateNote"))
                                x["Memo"] = r["PrivateNote"].ToString();
                            else
                                x["Memo"] = string.Empty;

                            if (GetBillPaymentDetails) //this makes the api do additional query to get individual payment amounts.
                            {
                                // The query asks for rows whose txnid equals the linked
                                // transaction id, one BillPayment line at a time.
                                CommonTables.BillsDataTable bills = new CommonTables.BillsDataTable();
                                string[] columns = { "txnid" };
                                string[] whereclauses = new string[1];
                                decimal pmtAmt = 0.0m;

                                for (int i = 0; i < r.GetChildRows(ds.Relations["BillPayment_Line"]).Length; i++)
                                {
                                    // pmtAmt is reset for each line; when the linked type is
                                    // neither Bill nor VendorCredit it stays 0, so the loop below
                                    // appends nothing for that line.
                                    pmtAmt = 0.0m;
                                    string txnId = string.Empty;
                                    // Only the first LinkedTxn of each line is read, and a line
                                    // without one throws and drops the payment.
                                    txnId = r.GetChildRows("BillPayment_Line")[i].GetChildRows("Line_LinkedTxn")[0]["TxnId"].ToString();
                                    string txnType = r.GetChildRows("BillPayment_Line")[i].GetChildRows("Line_LinkedTxn")[0]["TxnType"].ToString();

                                    whereclauses[0] = txnId;

                                    if (txnType.Equals("Bill"))
                                    {
                                        bills = GetBills(columns, whereclauses);
                                        pmtAmt = decimal.Parse(r.GetChildRows("BillPayment_Line")[i]["Amount"].ToString());
                                    }
                                    else if (txnType.Equals("VendorCredit"))
                                    {
                                        bills = GetVendorCredits(columns, whereclauses);
                                        // Vendor credits are negated so the sign tells the two
                                        // cases apart below; a 30.00 credit line gives pmtAmt
                                        // -30.00.
                                        pmtAmt = -1 * decimal.Parse(r.GetChildRows("BillPayment_Line")[i]["Amount"].ToString());
                                    }

                                    foreach (CommonTables.BillsRow row in bills)
                                    {
                                        if (pmtAmt < 0)
                                        {
                                            // Each entry carries the linked document's date,
                                            // number, memo and full amount, plus the part of it
                                            // covered by this payment; a 30.00 credit on a 100.00
                                            // document adds "~TotalAmount:100~Amount:-30|".
                                            x["TranItems"] = (x["TranItems"]?.ToString() + "Date:" + row.DateAdd + "~InvoiceNbr:" + row.RefNo + "~Type:VendorCredit~Memo:" + row.Memo + "~TotalAmount:" + row.Amount.ToString() + "~Amount:" + pmtAmt.ToString() + "|");
                                        }
                                        else if (pmtAmt > 0)
                                        {
                                            x["TranItems"] = (x["TranItems"]?.ToString() + "Date:" + row.DateAdd + "~InvoiceNbr:" + row.RefNo + "~Type:BillPayment~Memo:" + row.Memo + "~TotalAmount:" + row.Amount.ToString() + "~Amount:" + pmtAmt.ToString() + "|");
                                        }
                                    }
                                }
                            }

                            // Drops the trailing pipe left by the last appended entry.
                            if (x["TranItems"].ToString().Length > 0)
                                x["TranItems"] = x["TranItems"].ToString().Substring(0, x["TranItems"].ToString().Length - 1);

                            // TranType is chosen from payType, so a payment with neither check nor
                            // card details keeps the Check form.
                            x["TranType"] = (payType.Equals("Check") ? "Bill Payment-Ceck" : "Bill Payment-CC");

                            table.Rows.Add(x);
                        }
                        catch (Exception e)
                        {
                            StringBuilder sb = new StringBuilder();
                            sb.AppendLine(string.Join(",", r.ItemArray));

                            Logger.log.Error(string.Format("Error Parsing Bill Payment Row {0}", sb.ToString()), e);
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
        /// Adds one header row to table and one row to lines per line of each journal entry,
        /// linking lines to their entry through JournalEntryID. There is no per-entry catch, so a
        /// failure in the header fields stops the whole parse, keeping earlier entries but skipping
        /// AcceptChanges.
        /// </summary>
        private static void ParseJournalEntryResponse(string xmlResponse, CommonTables.JournalEntryDataTable table, CommonTables.JournalLineDataTable lines)
        {
            Logger.log.Debug("Enter Parse Journal Response");

            XmlTextReader reader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            DataSet ds = new DataSet();
            ds.ReadXml(reader);

            string tableName = "JournalEntry";
            try
            {
                if (!ds.Tables.Contains("Fault"))
                {
                    foreach (DataRow r in ds.Tables[tableName].Rows)
                    {
                        CommonTables.JournalEntryRow j = table.NewJournalEntryRow();

                        // ID is parsed as an int and is the key the line rows refer to.
                        j.ID = int.Parse(r["ID"].ToString());
                        if (r.Table.Columns.Contains("DocNumber"))
                            j.RefNumber = r["DocNumber"].ToString();

                        j.TxnDate = DateTime.Parse(r["TxnDate"].ToString());
                        // bool.Parse accepts only "true" or "false" in any case; any other
                        // Adjustment value throws.
                        j.IsAdjustment = bool.Parse(r["Adjustment"].ToString());

                        // The total adds up only Credit lines; credits of 100 and 50 against a 150
                        // debit give 150.
                        double totalAmt = 0;

                        foreach (DataRow l in r.GetChildRows(ds.Relations["JournalEntry_Line"]))
                        {
                            // A new line row is added after the try even when parsing fails, so a
                            // line missing its detail is still stored with whatever fields were
                            // set.
                            var newLine = lines.NewJournalLineRow();
                            try
                            {

                                DataRow d = l.GetChildRows("Line_JournalEntryLineDetail")[0];
                                // Any PostingType other than "Credit" is treated as a debit.
                                if (d["PostingType"].ToString().Equals("Credit"))
                                {
                                    if (!string.IsNullOrEmpty(l["Amount"].ToString()))
                                    {
                                        totalAmt += double.Parse(l["Amount"].ToString());
                                        newLine.CreditAmount = decimal.Parse(l["Amount"].ToString());
                                    }
                                }
                                else
                                {
                                    if (!string.IsNullOrEmpty(l["Amount"].ToString()))
                                    {
                                        newLine.DebitAmount = decimal.Parse(l["Amount"].ToString());
                                    }
                                }
                                newLine.JournalEntryID = j.ID;
                                // AccountRef is taken at [0] unchecked, so a line without an
                                // account reaches the catch with its amount already set.
                                newLine.AccountRef = d.GetChildRows("JournalEntryLineDetail_AccountRef")[0]["Name"].ToString();

                                if (d.GetChildRows("JournalEntryLineDetail_EntityRef").Length != 0)
                                    newLine.EntityRef = d.GetChildRows("JournalEntryLineDetail_EntityRef")[0]["Name"].ToString();

                                if (d.GetChildRows("JournalEntryLineDetail_ClassRef").Length != 0)
                                    newLine.ClassRef = d.GetChildRows("JournalEntryLineDetail_ClassRef")[0]["Name"].ToString();
                            }
                            catch (Exception e)
                            {
                                Logger.log.Error("Error parsing journal line.  More than likely it just has memo", e);
                            }
                            lines.AddJournalLineRow(newLine);
                        }

                        j.TotalAmount = totalAmt;
                        table.Rows.Add(j);
                    }

                    // Only the header table is accepted here; the added line rows stay in the
                    // Added state.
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
        #region QBO Protected Methods
        /// <summary>
        /// Returns the totalCount value of the QueryResponse element, or 0 when the response is a
        /// Fault. A missing QueryResponse row or totalCount value throws to the caller, as nothing
        /// here catches it.
        /// </summary>
        protected static int GetReturnCount(string xmlResponse)
        {
            int returnCount = 0;

            //check for an empty response
            XmlTextReader reader = new XmlTextReader(new System.IO.StringReader(xmlResponse));
            DataSet ds = new DataSet();
            ds.ReadXml(reader);

            if (!ds.Tables.Contains("Fault"))
            {
                returnCount = int.Parse(ds.Tables["QueryResponse"].Rows[0]["totalCount"].ToString());
            }

            return returnCount;
        }
        #endregion
        /// <summary>
        /// Keeps only the last colon-separated segment and indents it by 4 spaces per level;
        /// "Parent:Child:Leaf" has level 2, so "Leaf" is padded to length 12, giving 8 spaces
        /// before it. A name without colons is returned unchanged.
        /// </summary>
        public static string CreateDisplayName(string fullname)
        {
            string[] temp = fullname.Split(':');
            int lvl = temp.Length - 1;
            string class_last = temp[temp.Length - 1];

            return string.Format("{0}", class_last.PadLeft((lvl * 4 + class_last.Length)));
        }

        /// <summary>
        /// Prefixes the last segment with the account number and " • " when one is given, indents
        /// by 5 spaces per level, and adds one more leading space to every result. For
        /// "Expenses:Rent" with "6100", "6100 • Rent" is 11 characters, padded to 16, then prefixed
        /// with one space, giving 6 spaces in all.
        /// </summary>
        public static string CreateDisplayName(string fullname, string acctnbr)
        {
            string new_fullname = null;
            string[] temp = fullname.Split(':');
            int lvl = temp.Length - 1;
            string class_last = temp[temp.Length - 1];

            if (acctnbr.Length > 0)
            {
                new_fullname = acctnbr + " • " + class_last;
            }
            else
            {
                new_fullname = class_last;
            }
            return string.Format(" {0}", new_fullname.PadLeft(lvl * 5 + new_fullname.Length));
        }

        /// <summary>
        /// Returns one Line element as text for an account-based expense, built by string
        /// concatenation with no escaping of its own. Description, CustomerRef and ClassRef appear
        /// only when their values are non-empty, while AccountRef and BillableStatus are always
        /// written.
        /// </summary>
        public string BuildAccountBasedExpenseXML(double amount, int id, string memo, string accountRefName, int accountRefId, bool billable, string customerRefName, int customerRefId, string classRefName, string classRefId)
        {
            // Callers pass memo and reference names already HTML-encoded. Amount uses
            // double.ToString with the invariant culture.
            string bill_line = string.Format(
"<Line>" + Environment.NewLine +
" <Id>{0}</Id>" + Environment.NewLine +
"<Amount>{1}</Amount>" + Environment.NewLine
                , id.ToString(), amount.ToString(System.Globalization.CultureInfo.InvariantCulture));

            // An empty or null memo leaves out the Description element entirely.
            if (!string.IsNullOrEmpty(memo))
                bill_line += "<Description>" + memo + "</Description>" + Environment.NewLine;

            bill_line +=
"<DetailType>AccountBasedExpenseLineDetail</DetailType>" + Environment.NewLine +
"<AccountBasedExpenseLineDetail>" + Environment.NewLine;

            // The reference name goes in the name attribute and the numeric id is the element
            // text.
            bill_line += string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>" + Environment.NewLine, accountRefName, accountRefId.ToString());

            // The NotBillable branch adds no line break, which changes the layout of the text but
            // not its element structure.
            if (billable)
                bill_line += "<BillableStatus>Billable</BillableStatus>" + Environment.NewLine;
            else
                bill_line += "<BillableStatus>NotBillable</BillableStatus>";

            //only include if not empty
            if (!string.IsNullOrEmpty(customerRefName))
                bill_line += string.Format("<CustomerRef name=\"{0}\">{1}</CustomerRef>" + Environment.NewLine, customerRefName, customerRefId.ToString());

            //only include if not empty
            if (!string.IsNullOrEmpty(classRefName))
                bill_line += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());


            // The fragment ends without a line break after the closing Line tag.
            bill_line +=
"</AccountBasedExpenseLineDetail>" + Environment.NewLine +
"</Line>";

            return bill_line;
        }
    }
}
