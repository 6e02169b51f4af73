/*
 * Turns QuickBooks Online XML query responses into rows of the program's shared data tables, and
 * builds the journal-line text for a journal entry. Each parser loads the response into a DataSet,
 * which infers its tables, columns and Parent_Child relations from the XML. It then checks for a
 * Fault table and copies fields from the entity table and its nested child rows into a table the
 * caller supplies, ending with AcceptChanges. GetVendorCredits asks for a record count first, then
 * pages through query results by start position and hands each page to ParseVendorCreditResponse;
 * that parser rethrows its errors so the paging loop can stop. TimeActivityMatch compares returned
 * time activities against a local row. BuildJournalLines resolves account and class IDs through
 * the dvAccounts and dvClasses views, rewriting their RowFilter for each line.
 */
using System;
using System.Data;
using System.Web;
using System.Xml;
using VelvoTix.CommonClasses;
using System.IO;
using Connects = AcctingBaseClass;
using System.Linq;
using static VelvoTix.CommonClasses.Logger;

namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2 : Connects.AcctSoftBaseClass
    {
        /// <summary>
        /// Appends one BillsRow per Bill element to the given table. The XML is read before the try
        /// block, so malformed XML propagates to the caller. Errors while copying fields are logged
        /// and swallowed, and rows added before such an error stay in the table without
        /// AcceptChanges being called. A Fault response adds nothing.
        /// </summary>
        private static void ParseBillResponse(String xmlResponse, CommonTables.BillsDataTable table)
        {
            log.Debug("Enter Parse Bill Response");

            // ReadXml infers tables and columns only from the elements actually present, so an
            // optional element such as DocNumber has no column at all when no bill carries it;
            // that is why columns are tested with Contains before being read.
            XmlTextReader reader = new XmlTextReader(new StringReader(xmlResponse));

            DataSet dataSet = new DataSet();

            dataSet.ReadXml(reader);
            dataSet.AcceptChanges();

            try
            {
                if (!dataSet.Tables.Contains("Fault"))
                {
                    CommonTables.BillsRow newRow;
                    // A response with no Bill element has no Bill table, so reading its rows
                    // throws; the catch below logs this and nothing is added.
                    foreach (DataRow row in dataSet.Tables["Bill"].Rows)
                    {
                        newRow = table.NewBillsRow();

                        newRow.TxnID = row["Id"].ToString();
                        newRow.DateAdd = row["TxnDate"].ToString();
                        // A missing DocNumber column yields an empty reference. A column that
                        // exists but holds DBNull for this bill also gives an empty string,
                        // because DBNull converts to an empty string.
                        newRow.RefNo = row.Table.Columns.Contains("DocNumber") ? row["DocNumber"].ToString() : string.Empty;
                        // decimal.Parse uses the current culture. A value it cannot read throws,
                        // the catch logs it, and bills already added from this response stay in
                        // the table.
                        newRow.Amount = decimal.Parse(row["TotalAmt"].ToString());
                        if (row.Table.Columns.Contains("PrivateNote"))
                        {
                            newRow.Memo = row["PrivateNote"].ToString();
                        }

                        // VendorRef and APAccountRef are nested elements, so ReadXml links them to
                        // the bill through relations named Bill_VendorRef and Bill_APAccountRef;
                        // the Name column of the first child row supplies the display name.
                        if (row.GetChildRows(dataSet.Relations["Bill_VendorRef"]).Length != 0)
                            newRow.Vendor = row.GetChildRows(dataSet.Relations["Bill_VendorRef"])[0]["Name"].ToString();
                        if (row.GetChildRows(dataSet.Relations["Bill_APAccountRef"]).Length != 0)
                            newRow.APAccount = row.GetChildRows(dataSet.Relations["Bill_APAccountRef"])[0]["Name"].ToString();


                        if (row.GetChildRows(dataSet.Relations["Bill_Line"]).Length > 1)
                        {
                        }
                        else if (row.GetChildRows(dataSet.Relations["Bill_Line"]).Length == 1)
                        {
                        }

                        table.Rows.Add(newRow);
                    }

                    // AcceptChanges marks every row in the target table as unchanged, including
                    // rows that were already there before this call.
                    table.AcceptChanges();
                }
                else
                {
                     VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
            }

        }

        /// <summary>
        /// Returns all vendor credits that match the given filters, as rows of a BillsDataTable.
        /// Each filter name pairs with the value at the same index in filtervalues. Names are
        /// matched case-insensitively, and unknown names are skipped. The method first asks QBO for
        /// a count, then requests pages until that many rows are collected or a page adds nothing.
        /// </summary>
        public VelvoTix.CommonClasses.CommonTables.BillsDataTable GetVendorCredits(string[] filters, string[] filtervalues)
        {
            log.Debug("Getting Invoices");

            CommonTables.BillsDataTable returnBills = new VelvoTix.CommonClasses.CommonTables.BillsDataTable();
            
            // FilterString collects each condition followed by " and ". When no filter name is
            // recognised, a DocNumber pattern that matches everything is used instead.
            string FilterString = string.Empty;
            // Build the Filter 
            for (int i = 0; i < filters.Length; i++)
            {
                switch (filters[i].ToLower())
                {
                    case "startdate":
                        // The date is reparsed and written as yyyy-MM-dd for the query. The
                        // comparison is greater than or equal, so transactions on the start date
                        // itself are included.
                        FilterString += string.Format(" TxnDate >= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "enddate":
                        // The comparison is less than or equal, so transactions on the end date
                        // itself are included.
                        FilterString += string.Format(" TxnDate <= '{0}' and ", DateTime.Parse(filtervalues[i]).ToString("yyyy-MM-dd"));
                        break;
                    case "refnumber":
                        // Single quotes in the value are escaped with a backslash so they stay
                        // inside the quoted query literal, and a null value becomes an empty
                        // pattern. The value is used as a like pattern, so it may carry its own
                        // wildcards.
                        FilterString += string.Format(" DocNumber like '{0}' and ", (filtervalues[i] ?? string.Empty).Replace("'", "\\'"));
                        break;
                    case "txnid":
                        FilterString += string.Format(" Id like '{0}' and ", (filtervalues[i] ?? string.Empty).Replace("'", "\\'"));
                        break;
                    case "balance":
                        // The balance filter ignores its paired value and always restricts the
                        // query to credits with a balance above zero.
                        FilterString += string.Format(" Balance > '0' and ", new object[0]);
                        break;
                    case "vendorref":
                        FilterString += string.Format(" VendorRef like '{0}' and ", (filtervalues[i] ?? string.Empty).Replace("'", "\\'"));
                        break;
                }
            }

            //Get rid of extra " and"  at end of string
            if (FilterString.Length > 0)
                FilterString = FilterString.Substring(0, FilterString.Length - 4);
            else
                FilterString = " docnumber like '%' ";

            // The count query and the page query share the same FilterString, and the third format
            // argument is an empty string in both.
            string RecordCountUrlString = string.Format(VENDORCREDITQUERYCOUNT, _realmId, FilterString, "");
            string RecordCountResponse = QboApiCall(RecordCountUrlString).ToString();
            int ReturnCount = GetReturnCount(RecordCountResponse);


            log.Info("Getting VendorCredits-Retrieving:" + ReturnCount.ToString());

            // Each pass asks for the page that starts right after the rows already held. For
            // example, if the first page adds 100 credits, StartPosition is 1 for that request and
            // 101 for the next.
            while (returnBills.Count < ReturnCount)
            {
                try
                {
                    // Start positions are 1-based, so an empty table requests position 1.
                    int StartPosition = returnBills.Count + 1;
                    string VendorCreditUrlString = string.Format(VENDORCREDITQUERY, _realmId, FilterString, "", StartPosition);
                    log.Debug("Getting GetVendorCredit-URL:" + VendorCreditUrlString);

                    // Characters that are not legal in XML are removed before parsing, because
                    // ReadXml would reject the whole page over a single such character.
                    string VendorCreditResponse = new string(QboApiCall(VendorCreditUrlString).ToString().Where(ch => XmlConvert.IsXmlChar(ch)).ToArray());
                    log.Debug("Getting VendorCredits-Response:" + Environment.NewLine + VendorCreditResponse);

                    ParseVendorCreditResponse(VendorCreditResponse, returnBills);
                    // If the page added no rows, the count is forced to zero so the loop ends
                    // instead of requesting the same start position again.
                    if (returnBills.Count < StartPosition)
                        ReturnCount = 0;
                }
                catch (Exception)
                {
                    // ParseVendorCreditResponse rethrows its errors, so any failure on a page ends
                    // paging here; rows from earlier pages are still returned.
                    log.Error("Error Parsing Vendor Credit.  Setting Number return count to exit.  ");
                    ReturnCount = 0;

                }
            }


            log.Info("Getting VendorCredits-Returned:" + returnBills.Count.ToString());

            return returnBills;
        }

        /// <summary>
        /// Reports whether any TimeActivity in the response matches rowToMatch on duration, class
        /// and employee. The first matching activity returns true at once; otherwise the result
        /// reflects the last activity checked. A Fault response, a response without a TimeActivity
        /// element, or any exception gives false.
        /// </summary>
        private bool TimeActivityMatch(string xmlResponse, DataRow rowToMatch)
        {
            log.Debug("Enter Parse Bill Response");

            bool returnValue = true;

            try
            {
                XmlTextReader reader = new XmlTextReader(new StringReader(xmlResponse));

                DataSet dataSet = new DataSet();

                dataSet.ReadXml(reader);
                dataSet.AcceptChanges();

                if (!dataSet.Tables.Contains("Fault") && dataSet.Tables.Contains("TimeActivity"))
                {

                    foreach (DataRow row in dataSet.Tables["TimeActivity"].Rows)
                    {
                        double Hours = 0;
                        double Minutes = 0;
                        // The flag is reset for each activity, so a mismatch on one activity does
                        // not affect the next.
                        returnValue = true;

                        // Hours and Minutes default to zero when the column is absent or empty, so
                        // an activity without Minutes compares as zero minutes.
                        if (row.Table.Columns.Contains("Hours"))
                        {
                            if (!string.IsNullOrEmpty(row["Hours"].ToString()))
                            {
                                Hours = Double.Parse(row["Hours"].ToString());
                            }
                        }

                        if (row.Table.Columns.Contains("Minutes"))
                        {
                            if (!string.IsNullOrEmpty(row["Minutes"].ToString()))
                            {
                                Minutes = Double.Parse(row["Minutes"].ToString());
                            }
                        }

                        Double SentMinutes;
                        // The local duration is rounded to whole minutes, with half a minute
                        // rounding up. For example, 2 h 45 m 40 s gives 46 minutes, while 45 m 29
                        // s gives 45.
                        if (((TimeSpan)rowToMatch["Duration"]).Seconds >= 30)
                        {
                            SentMinutes = ((TimeSpan)rowToMatch["Duration"]).Minutes + 1;
                        }
                        else
                        {
                            SentMinutes = ((TimeSpan)rowToMatch["Duration"]).Minutes;
                        }


                        // Whole days are folded into hours, so a duration of 1 day 2 h compares as
                        // 26 hours. Both the hours and the minutes must equal the QBO values
                        // exactly.
                        Double SentHours = (Double)((TimeSpan)rowToMatch["Duration"]).Hours + ((TimeSpan)rowToMatch["Duration"]).Days * 24;

                        if (SentHours != Hours || SentMinutes != Minutes)
                        {
                            returnValue = false;
                        }

                        // The class is compared only when the local row has a non-empty ClassRef.
                        // A QBO activity without a ClassRef child is then compared as an empty
                        // name and does not match.
                        if (rowToMatch.Table.Columns.Contains("ClassRef"))
                        {
                            if (!string.IsNullOrEmpty(rowToMatch["ClassRef"].ToString()))
                            {
                                string qboClassref = string.Empty;

                                if (row.GetChildRows("TimeActivity_ClassRef").Length != 0)
                                    qboClassref = row.GetChildRows("TimeActivity_ClassRef")[0]["Name"].ToString();

                                if (!qboClassref.Equals(rowToMatch["ClassRef"].ToString()))
                                    returnValue = false;
                            }
                        }

                        // The employee check runs only when some activity in the response carries
                        // an EmployeeRef, since ReadXml creates the relation only then. An
                        // activity without its own EmployeeRef is compared as an empty name.
                        if (dataSet.Relations.Contains("TimeActivity_EmployeeRef"))
                        {
                            string EmployeeName = string.Empty;

                            if (row.GetChildRows("TimeActivity_EmployeeRef").Length != 0)
                                EmployeeName = row.GetChildRows("TimeActivity_EmployeeRef")[0]["Name"].ToString();

                            if (!EmployeeName.Equals(rowToMatch["Employee"].ToString()))
                                returnValue = false;
                        }

                        if (returnValue)
                            return true;
                    }
                }
                else
                {
                    returnValue = false;
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
                returnValue = false;
            }

            return returnValue;
        }

        /// <summary>
        /// Appends one BillsRow per VendorCredit element in the same way ParseBillResponse handles
        /// bills. It checks each relation with Contains before using it, and it logs and rethrows
        /// any error so that GetVendorCredits can stop paging. A Fault response is logged and adds
        /// nothing, so the caller's row-count check then ends the loop.
        /// </summary>
        private static void ParseVendorCreditResponse(string xmlResponse, CommonTables.BillsDataTable table)
        {
            log.Debug("Enter Parse Bill Response");

            XmlTextReader reader = new XmlTextReader(new StringReader(xmlResponse));

            DataSet dataSet = new DataSet();

            // ReadXml runs outside the try, so a page that is not well-formed XML throws directly
            // to the caller without the log entry below.
            dataSet.ReadXml(reader);
            dataSet.AcceptChanges();

            try
            {
                if (!dataSet.Tables.Contains("Fault"))
                {
                    CommonTables.BillsRow newRow;
                    // A page with no VendorCredit element has no such table, so reading its rows
                    // throws and is rethrown to the caller.
                    foreach (DataRow row in dataSet.Tables["VendorCredit"].Rows)
                    {
                        newRow = table.NewBillsRow();

                        newRow.TxnID = row["Id"].ToString();
                        newRow.DateAdd = row["TxnDate"].ToString();
                        newRow.Amount = decimal.Parse(row["TotalAmt"].ToString());
                        log.Info("VendorCredit-Parsed Amount");
                        if (row.Table.Columns.Contains("DocNumber"))
                        {
                            newRow.RefNo = row["DocNumber"].ToString();
                            log.Info("VendorCredit-Parsed DocNumber");
                        }
                        if (row.Table.Columns.Contains("PrivateNote"))
                        {
                            newRow.Memo = row["PrivateNote"].ToString();
                            log.Info("VendorCredit-Parsed PrivateNote");
                        }

                        // This relation exists only when at least one credit on the page has a
                        // VendorRef, so its presence is checked before any lookup; the
                        // APAccountRef relation below follows the same rule.
                        if (dataSet.Relations.Contains("VendorCredit_VendorRef"))
                        {
                            if (row.GetChildRows(dataSet.Relations["VendorCredit_VendorRef"]).Length != 0)
                            {
                                newRow.Vendor = row.GetChildRows(dataSet.Relations["VendorCredit_VendorRef"])[0]["Name"].ToString();
                                log.Info("VendorCredit-Parsed Bill_VendorRef");
                            }
                        }

                        if (dataSet.Relations.Contains("VendorCredit_APAccountRef"))
                        {
                            if (row.GetChildRows(dataSet.Relations["VendorCredit_APAccountRef"]).Length != 0)
                            {
                                newRow.APAccount = row.GetChildRows(dataSet.Relations["VendorCredit_APAccountRef"])[0]["Name"].ToString();
                                log.Info("VendorCredit-Parsed Bill_APAccountRef");
                            }
                        }

                        table.Rows.Add(newRow);
                    }

                    table.AcceptChanges();

                }
                else
                {
                    VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
                throw;
            }
        }

        /// <summary>
        /// These three overrides tell the base class that this provider does not support bill
        /// payments, payments or undeposited funds.
        /// </summary>
        public override bool SupportsBillPayments()
        {
            return false;
        }

        public override bool SupportsPayments()
        {
            return false;
        }

        public override bool SupportsUndepositedFunds()
        {
            return false;
        }

        /// <summary>
        /// Builds the line section of a journal entry by concatenating the output of
        /// BuildJournalLine for each row, numbering lines from 1 in table order. Account and class
        /// names are resolved to IDs through dvAccounts and dvClasses. After this returns, the
        /// RowFilter of both views is left set to the last name looked up.
        /// </summary>
        private string BuildJournalLines(CommonTables.JournalLineDataTable journallines)
        {
            log.Debug("Enter:" + System.Reflection.MethodInfo.GetCurrentMethod().Name);

            string returnValue = string.Empty;
            double amount = 0;

            string account = string.Empty;
            string accountName = string.Empty;
            string classname = string.Empty;
            string entityName = string.Empty;
            int accountId = 0;
            string classId = string.Empty;
            int entityId = 0;

            int lineNumber = 1;
            foreach (CommonTables.JournalLineRow rowLine in journallines)
            {
                // A positive debit becomes a negative amount; otherwise the credit is used as it
                // is. A debit of 125.50 gives -125.5, and a row with no debit and a credit of 40
                // gives 40. The decimal is converted to double for BuildJournalLine.
                if (rowLine.DebitAmount > 0.0M)
                {
                    amount = -((double)rowLine.DebitAmount);
                }
                else
                {
                    amount = (double)rowLine.CreditAmount;
                }

                // The class name must match at least one FullName in dvClasses, because the first
                // row of the filtered view is read without checking the count. The name goes
                // through FilterSafeString before it is placed inside the quoted filter.
                if (!string.IsNullOrEmpty(rowLine.ClassRef))
                {
                    classname = rowLine.ClassRef;
                    dvClasses.RowFilter = "FullName like '" + VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(classname) + "'";
                    classId = dvClasses[0]["Id"].ToString();
                }
                else
                {
                    // A line without a class is sent with class ID "0" and an empty class name.
                    classId = "0";
                    classname = string.Empty;
                }


                account = rowLine.AccountRef;
                // The account is looked up the same way, and its ID must parse as an integer. A
                // name that matches no account throws when the first row of the view is read.
                dvAccounts.RowFilter = "FullName like '" + VelvoTix.CommonClasses.CommonFucntions.CommonFunctions.FilterSafeString(account) + "'";
                accountId = int.Parse(dvAccounts[0]["ID"].ToString());


                // Memo, account, entity and class text are HTML-encoded before being placed in the
                // line. entityName and entityId are never set in this loop, so every line carries
                // an empty entity name and ID 0.
                returnValue += BuildJournalLine(amount, lineNumber, HttpUtility.HtmlEncode(rowLine.Memo),
                    HttpUtility.HtmlEncode(account), accountId,
                    HttpUtility.HtmlEncode(entityName), entityId,
                    HttpUtility.HtmlEncode(classname), classId
                    );


                lineNumber++;

            }

            log.Debug("Exit:" + System.Reflection.MethodInfo.GetCurrentMethod().Name);

            return returnValue;
        }

        /// <summary>
        /// General parser that copies mapped columns from each tableName element into table.
        /// rowMapper is an n-by-2 array: column 0 names the destination column and column 1 the
        /// source column. A pair is skipped when either column is missing. Errors are logged and
        /// swallowed, and rows added before the error stay in the table without AcceptChanges.
        /// </summary>
        private static void ParseResponse(String xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            log.Debug("Enter Parse Response");

            XmlTextReader reader = new XmlTextReader(new StringReader(xmlResponse));

            DataSet dataSet = new DataSet();

            dataSet.ReadXml(reader);

            try
            {
                if (!dataSet.Tables.Contains("Fault"))
                {
                    DataRow newRow;
                    int x = 0;
                    foreach (DataRow row in dataSet.Tables[tableName].Rows)
                    {
                        newRow = table.NewRow();
                        // rowMapper.Length counts every cell, so halving it gives the number of
                        // pairs. For example, a 3-by-2 mapper has Length 6 and the loop runs 3
                        // times.
                        for (int i = 0; i < rowMapper.Length / 2; i++)
                        {
                            if (dataSet.Tables[tableName].Columns.Contains(rowMapper[i, 1]) && newRow.Table.Columns.Contains(rowMapper[i, 0]))
                            {
                                newRow[rowMapper[i, 0]] = row[rowMapper[i, 1]];
                            }
                        }

                        if (table.Columns.Contains("SubLevel"))
                        {
                            // SubLevel is the depth of the colon-separated FullName. For example,
                            // "Parent:Child:Grandchild" splits into 3 parts and gives 2, while a
                            // top-level name gives 0. Without a FullName column SubLevel is 0.
                            newRow["SubLevel"] = (table.Columns.Contains("FullName")?newRow["FullName"].ToString().Split(':').Length-1:0);
                        }
                        
                        if (newRow.Table.Columns.Contains("CreationDate"))
                        {
                            // MetaData rows are taken by the running position x, which pairs the
                            // n-th entity with the n-th row of the MetaData table.
                            newRow["CreationDate"] = dataSet.Tables["MetaData"].Rows[x]["CreateTime"];
                        }
                        if (newRow.Table.Columns.Contains("ModificationDate"))
                        {
                            newRow["ModificationDate"] = dataSet.Tables["MetaData"].Rows[x]["LastUpdatedTime"];
                        }
                        x++;
                        table.Rows.Add(newRow);
                    }
                    table.AcceptChanges();
                }
                else
                {
                    VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
            }
        }

        /// <summary>
        /// Employee version of ParseResponse. After the mapped columns it fills AccountNumber from
        /// EmployeeNumber, the dates from the Employee_MetaData child, and Email, Phone and address
        /// fields from the primary email, phone and address children. The target table must have
        /// Email, Phone and address columns, since these are assigned without a Contains check.
        /// Errors are logged and swallowed.
        /// </summary>
        private static void ParseEmployeeResponse(String xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            log.Debug("Enter Parse Response");

            XmlTextReader reader = new XmlTextReader(new StringReader(xmlResponse));

            DataSet dataSet = new DataSet();
            
            dataSet.ReadXml(reader);

            try
            {
                if (!dataSet.Tables.Contains("Fault"))
                {
                    DataRow newRow;

                    foreach (DataRow row in dataSet.Tables[tableName].Rows)
                    {
                        newRow = table.NewRow();
                        for (int i = 0; i < rowMapper.Length / 2; i++)
                        {
                            if (dataSet.Tables[tableName].Columns.Contains(rowMapper[i, 1]) && newRow.Table.Columns.Contains(rowMapper[i, 0]))
                            {
                                newRow[rowMapper[i, 0]] = row[rowMapper[i, 1]];
                            }
                        }

                        // EmployeeNumber is written after the mapper loop, so it replaces any
                        // value the mapper put in AccountNumber.
                        if (dataSet.Tables[tableName].Columns.Contains("EmployeeNumber") && newRow.Table.Columns.Contains("AccountNumber"))
                        {
                            newRow["AccountNumber"] = row["EmployeeNumber"];
                        }

                        if(table.Columns.Contains("SubLevel"))
                        {
                            newRow["SubLevel"] = (table.Columns.Contains("FullName") ? newRow["FullName"].ToString().Split(':').Length - 1 : 0);
                        }

                        //meta data
                        if (row.GetChildRows(dataSet.Relations["Employee_MetaData"]).Length != 0)
                        {
                            if (newRow.Table.Columns.Contains("CreationDate"))
                            {
                                newRow["CreationDate"] = row.GetChildRows(dataSet.Relations["Employee_MetaData"])[0]["CreateTime"];
                            }
                            if (newRow.Table.Columns.Contains("ModificationDate"))
                            {
                                newRow["ModificationDate"] = row.GetChildRows(dataSet.Relations["Employee_MetaData"])[0]["LastUpdatedTime"];
                            }
                        }
                        // email
                        if (row.GetChildRows(dataSet.Relations["Employee_PrimaryEmailAddr"]).Length != 0)
                            newRow["Email"] = row.GetChildRows(dataSet.Relations["Employee_PrimaryEmailAddr"])[0]["Address"];

                        //Phone
                        if (row.GetChildRows(dataSet.Relations["Employee_PrimaryPhone"]).Length != 0)
                            newRow["Phone"] = row.GetChildRows(dataSet.Relations["Employee_PrimaryPhone"])[0]["FreeFormNumber"];

                        //Address
                        if (row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"]).Length != 0)
                        {
                            // Errors while copying address parts are swallowed here, so the row is
                            // still added with whatever parts were set before the error.
                            try
                            {
                                // Line1 goes to Addr2 and Line2 to Addr3, and each missing part
                                // becomes an empty string; Addr1 is not filled from the QBO
                                // address.
                                if (row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("Line1"))
                                    newRow["Addr2"] = row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0]["Line1"];
                                else
                                    newRow["Addr2"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("Line2"))
                                    newRow["Addr3"] = row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0]["Line2"];
                                else
                                    newRow["Addr3"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("City"))
                                    newRow["City"] = row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0]["City"];
                                else
                                    newRow["City"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                    newRow["State"] = row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0]["CountrySubDivisionCode"];
                                else
                                    newRow["State"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0].Table.Columns.Contains("PostalCode"))
                                    newRow["PostalCode"] = row.GetChildRows(dataSet.Relations["Employee_PrimaryAddr"])[0]["PostalCode"];
                                else
                                    newRow["PostalCode"] = string.Empty;

                            }
                            catch (Exception)
                            {
                            }
                        }
                        else
                        {
                            newRow["Addr1"] = string.Empty;
                            newRow["Addr2"] = string.Empty;
                            newRow["City"] = string.Empty;
                            newRow["State"] = string.Empty;
                            newRow["PostalCode"] = string.Empty;
                        }


                        // These lines read the first Employee_MetaData child directly. An employee
                        // without one raises an exception that the outer catch logs, which ends
                        // the parse while keeping the rows added earlier.
                        if (newRow.Table.Columns.Contains("CreationDate"))
                        {
                            newRow["CreationDate"] = row.GetChildRows(dataSet.Relations["Employee_MetaData"])[0]["CreateTime"];
                        }
                        if (newRow.Table.Columns.Contains("ModificationDate"))
                        {
                            newRow["ModificationDate"] = row.GetChildRows(dataSet.Relations["Employee_MetaData"])[0]["LastUpdatedTime"];
                        }
                        table.Rows.Add(newRow);
                    }
                    table.AcceptChanges();
                }
                else
                {
                    VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
            }

        }

        /// <summary>
        /// Customer version of ParseResponse. It fills the dates, Email, Phone and bill address
        /// fields from the Customer_MetaData, Customer_PrimaryEmailAddr, Customer_PrimaryPhone and
        /// Customer_BillAddr children. Address errors are not caught locally here, so a failing
        /// customer ends the whole parse through the outer catch.
        /// </summary>
        private static void ParseCustomerJobResponse(String xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {

            log.Debug("Enter Parse Response");

            XmlTextReader reader = new XmlTextReader(new StringReader(xmlResponse));

            DataSet dataSet = new DataSet();
            dataSet.ReadXml(reader);

            try
            {
                if (!dataSet.Tables.Contains("Fault"))
                {
                    DataRow newRow;

                    foreach (DataRow row in dataSet.Tables[tableName].Rows)
                    {
                        newRow = table.NewRow();
                        for (int i = 0; i < rowMapper.Length / 2; i++)
                        {
                            if (dataSet.Tables[tableName].Columns.Contains(rowMapper[i, 1]) && newRow.Table.Columns.Contains(rowMapper[i, 0]))
                            {
                                newRow[rowMapper[i, 0]] = row[rowMapper[i, 1]];
                            }
                        }


                        if (table.Columns.Contains("SubLevel"))
                        {
                            newRow["SubLevel"] = (table.Columns.Contains("FullName") ? newRow["FullName"].ToString().Split(':').Length - 1 : 0);
                        }

                        //meta data
                        if (row.GetChildRows(dataSet.Relations["Customer_MetaData"]).Length != 0)
                        {
                            if (newRow.Table.Columns.Contains("CreationDate"))
                            {
                                newRow["CreationDate"] = row.GetChildRows(dataSet.Relations["Customer_MetaData"])[0]["CreateTime"];
                            }
                            if (newRow.Table.Columns.Contains("ModificationDate"))
                            {
                                newRow["ModificationDate"] = row.GetChildRows(dataSet.Relations["Customer_MetaData"])[0]["LastUpdatedTime"];
                            }
                        }
                        // email
                        if (row.GetChildRows(dataSet.Relations["Customer_PrimaryEmailAddr"]).Length != 0)
                            newRow["Email"] = row.GetChildRows(dataSet.Relations["Customer_PrimaryEmailAddr"])[0]["Address"];

                        //Phone
                        if (row.GetChildRows(dataSet.Relations["Customer_PrimaryPhone"]).Length != 0)
                            newRow["Phone"] = row.GetChildRows(dataSet.Relations["Customer_PrimaryPhone"])[0]["FreeFormNumber"];

                        //Address
                        if (row.GetChildRows(dataSet.Relations["Customer_BillAddr"]).Length != 0)
                        {

                            // Line1 maps to BillAddr2 and Line2 to BillAddr3, and each part falls
                            // back to an empty string when the address element lacks it.
                            if (row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line1"))
                                newRow["BillAddr2"] = row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0]["Line1"];
                            else
                                newRow["BillAddr2"] = string.Empty;
                            if (row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Line2"))
                                newRow["BillAddr3"] = row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0]["Line2"];
                            else
                                newRow["BillAddr3"] = string.Empty;
                            if (row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("City"))
                                newRow["BillCity"] = row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0]["City"];
                            else
                                newRow["BillCity"] = string.Empty;
                            if (row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                newRow["BillState"] = row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0]["CountrySubDivisionCode"];
                            else
                                newRow["BillState"] = string.Empty;
                            if (row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("PostalCode"))
                                newRow["BillPostalCode"] = row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0]["PostalCode"];
                            else
                                newRow["BillPostalCode"] = string.Empty;
                            if (row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0].Table.Columns.Contains("Country"))
                                newRow["Country"] = row.GetChildRows(dataSet.Relations["Customer_BillAddr"])[0]["Country"];
                            else
                                newRow["Country"] = string.Empty;
                        }
                        else
                        {
                            newRow["BillAddr1"] = string.Empty;
                            newRow["BillAddr2"] = string.Empty;
                            newRow["BillCity"] = string.Empty;
                            newRow["BillState"] = string.Empty;
                            newRow["BillPostalCode"] = string.Empty;
                            newRow["Country"] = string.Empty;
                        }


                        table.Rows.Add(newRow);
                    }
                    table.AcceptChanges();
                }
                else
                {
                      VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
            }

        }

        /// <summary>
        /// Vendor version of ParseResponse. Each vendor is parsed inside its own try, so a vendor
        /// that fails is logged and left out while the others are still added. The mapper loop here
        /// checks only the source column, so a destination column missing from table throws and
        /// drops that vendor.
        /// </summary>
        private static void ParseVendorResponse(String xmlResponse, string tableName, DataTable table, string[,] rowMapper)
        {
            log.Debug("Enter Parse Response");

            XmlTextReader reader = new XmlTextReader(new StringReader(xmlResponse));
            DataSet dataSet = new DataSet();
            
            dataSet.ReadXml(reader);

            try
            {
                if (!dataSet.Tables.Contains("Fault"))
                {
                    DataRow newRow;


                    foreach (DataRow row in dataSet.Tables[tableName].Rows)
                    {
                        try
                        {

                        newRow = table.NewRow();
                            for (int i = 0; i < rowMapper.Length / 2; i++)
                            {
                                if (dataSet.Tables[tableName].Columns.Contains(rowMapper[i, 1]))
                                {
                                    newRow[rowMapper[i, 0]] = row[rowMapper[i, 1]];
                                }
                            }
                            // Name always comes from DisplayName, replacing any value the mapper
                            // wrote.
                            newRow["Name"] = row["DisplayName"];

                            // GivenName and FamilyName are copied only when present and non-null,
                            // so FirstName and LastName otherwise keep any mapped value.
                            if (row.Table.Columns.Contains("GivenName") && !(row["GivenName"] == DBNull.Value))
                            {
                                newRow["FirstName"] = row["GivenName"];
                            }

                            if (row.Table.Columns.Contains("FamilyName") && !(row["FamilyName"] == DBNull.Value))
                            {
                                newRow["LastName"] = row["FamilyName"];
                            }
                            //mobile
                            if (row.GetChildRows(dataSet.Relations["Vendor_Mobile"]).Length != 0)
                            {
                                // The mobile number is copied only when the first Vendor_Mobile
                                // child has a non-null FreeFormNumber.
                                if (!(row.GetChildRows(dataSet.Relations["Vendor_Mobile"])[0]["FreeFormNumber"] == DBNull.Value))
                                    newRow["MobilePhone"] = row.GetChildRows(dataSet.Relations["Vendor_Mobile"])[0]["FreeFormNumber"];
                            }

                            //name on check
                            if (row.Table.Columns.Contains("PrintOnCheckName"))
                            {
                                // PrintOnCheckName fills both BillAddr1 and NameOnCheck. For a
                                // vendor without a bill address, the else branch below then resets
                                // BillAddr1 to empty.
                                newRow["BillAddr1"] = row["PrintOnCheckName"];
                                newRow["NameOnCheck"] = row["PrintOnCheckName"];
                            }

                            // email
                            if (row.GetChildRows(dataSet.Relations["Vendor_PrimaryEmailAddr"]).Length != 0)
                                newRow["Email"] = row.GetChildRows(dataSet.Relations["Vendor_PrimaryEmailAddr"])[0]["Address"];

                            //Phone
                            if (row.GetChildRows(dataSet.Relations["Vendor_PrimaryPhone"]).Length != 0)
                                newRow["Phone"] = row.GetChildRows(dataSet.Relations["Vendor_PrimaryPhone"])[0]["FreeFormNumber"];

                            //Address
                            if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"]).Length != 0)
                            {
                                // The address ID and parts are copied with empty-string fallbacks.
                                // Line1 goes to BillAddr2 and Line2 to BillAddr3, which leaves
                                // BillAddr1 holding the check name.
                                if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("ID"))
                                    newRow["BillAddrID"] = row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0]["ID"];
                                else
                                    newRow["BillAddrID"] = string.Empty;

                                if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("Line1"))
                                    newRow["BillAddr2"] = row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0]["Line1"];
                                else
                                    newRow["BillAddr2"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("Line2"))
                                    newRow["BillAddr3"] = row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0]["Line2"];
                                else
                                    newRow["BillAddr3"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("City"))
                                    newRow["BillCity"] = row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0]["City"];
                                else
                                    newRow["BillCity"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("CountrySubDivisionCode"))
                                    newRow["BillState"] = row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0]["CountrySubDivisionCode"];
                                else
                                    newRow["BillState"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("PostalCode"))
                                    newRow["BillPostalCode"] = row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0]["PostalCode"];
                                else
                                    newRow["BillPostalCode"] = string.Empty;
                                if (row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0].Table.Columns.Contains("Country"))
                                    newRow["Country"] = row.GetChildRows(dataSet.Relations["Vendor_BillAddr"])[0]["Country"];
                                else
                                    newRow["Country"] = string.Empty;

                            }
                            else
                            {
                                newRow["BillAddr1"] = string.Empty;
                                newRow["BillAddr2"] = string.Empty;
                                newRow["BillCity"] = string.Empty;
                                newRow["BillState"] = string.Empty;
                                newRow["BillPostalCode"] = string.Empty;
                                newRow["Country"] = string.Empty;
                            }


                            //meta data
                            if (table.Columns.Contains("SubLevel"))
                            {
                                newRow["SubLevel"] = (table.Columns.Contains("FullName") ? newRow["FullName"].ToString().Split(':').Length - 1 : 0);
                            }
                            if (newRow.Table.Columns.Contains("CreationDate"))
                            {
                                // The dates read the first Vendor_MetaData child without a count
                                // check. A vendor without one throws, and the per-vendor catch
                                // drops it.
                                newRow["CreationDate"] = row.GetChildRows(dataSet.Relations["Vendor_MetaData"])[0]["CreateTime"];
                            }
                            if (newRow.Table.Columns.Contains("ModificationDate"))
                            {
                                newRow["ModificationDate"] = row.GetChildRows(dataSet.Relations["Vendor_MetaData"])[0]["LastUpdatedTime"];
                            }



                            // Each row that gets this far is tagged as a Vendor before it is
                            // added.
                            newRow["TypeOfQBObject"] = "Vendor";

                            table.Rows.Add(newRow);
                        }
                        catch (Exception ex)
                        {
                            VelvoTix.CommonClasses.Logger.log.Error("Error parsing vendor return.", ex);
                        }
                    }

                    table.AcceptChanges();
                }
                else
                {
                    VelvoTix.CommonClasses.Logger.log.Error("Fault found returned by QBO");
                }
            }
            catch (Exception ex)
            {
                VelvoTix.CommonClasses.Logger.log.Error("Error parsing result.", ex);
            }

        }

    }
}
