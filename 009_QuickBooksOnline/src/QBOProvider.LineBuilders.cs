/*
 * Turns bank transactions and invoice item rows into QuickBooks Online XML Line fragments, and
 * posts finished XML over OAuth. The deposit, journal and expense builders look up account, class,
 * customer-job and item names by setting RowFilter on the shared views dvAccounts, dvClasses,
 * dvCustomerJobs and dvItems and reading the first row left. They pass the IDs and HTML-encoded
 * names to a per-line XML builder and join the fragments, numbering lines upward from 1. A
 * transaction either uses its single Account fields or, when TranItems holds XML, one line per row
 * of the first table that XML yields. PostXML sends a document signed with the session token and
 * retries in two distinct failure cases.
 */
using System;
using System.Text;
using VelvoTix.CommonClasses.CommonFucntions;
using System.Xml;
using System.Data;
using System.Net;
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using System.IO;
using VelvoTix.CommonClasses.CommonTables;
using VelvoTix.CommonClasses;
using AcctingBaseClass;

namespace QuickBooksOnline

{
    public partial class QBOProvider : AcctingBaseClass.AcctSoftBaseClass
    {
        /// <summary>
        /// Static, so one value is shared by every QBOProvider instance, and a reassignment is seen
        /// by all of them.
        /// </summary>
        public static string callBackUrl = "https://auth.example/WebSite/applications/AuthorizeQBO.aspx";

        /// <summary>
        /// Builds the Line elements of a deposit. With a single account, it writes one line for the
        /// account; with TranItems, it writes one line per item row.
        /// </summary>
        public string BuildDepositLines(BankTransactionsRow transaction)
        {
            // These locals live for the whole call. In the TranItems branch, a memo, class or
            // customer job set by one row therefore stays in force for later rows whose own column
            // is empty.
            string cls = string.Empty;
            string accountRefName = string.Empty;
            string classRefName = string.Empty;
            string customerJobRef = string.Empty;
            string memo = string.Empty;
            int accountRefId = 0;
            string classRefId = string.Empty;
            int customerJobrefId = 0;
            bool billable = false;
            int linenum = 1;
            string result = string.Empty;



            // The single-account path runs when TranItems is empty and Account is non-empty.
            // Because & evaluates both sides, Account.Length is read even when TranItems is set.
            // Every other combination goes to the XML branch.
            if (string.IsNullOrEmpty(transaction.TranItems) & transaction.Account.Length > 0)
            {
                // set the filter
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
                accountRefName = transaction.BankAcct;
                // The ID comes from the first row the filter leaves. With no match, the DataView
                // indexer throws, so an unknown bank account stops the whole build.
                accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());
                // Bank-account line, always numbered 1. The account line below replaces it, so the
                // deposit totals the amount once.
                result = BuildDepositLine(-double.Parse(transaction.Amount.ToString()), 1, "", accountRefName, accountRefId, "", 0, "", "");

                linenum++;

                memo = System.Web.HttpUtility.HtmlEncode(transaction.Memo);

                if (!string.IsNullOrEmpty(transaction.TranClass))
                {
                    dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.TranClass) + "'";
                    classRefName = System.Web.HttpUtility.HtmlEncode(transaction.TranClass);

                    // Class IDs are kept as strings, while account and customer-job IDs are parsed
                    // to int.
                    classRefId = dvClasses[0]["Id"].ToString();
                }

                if (!string.IsNullOrEmpty(transaction.CustomerJob))
                {
                    dvCustomerJobs.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.CustomerJob) + "'";
                    customerJobRef = System.Web.HttpUtility.HtmlEncode(transaction.CustomerJob);
                    customerJobrefId = int.Parse(dvCustomerJobs[0]["Id"].ToString());
                }


                // set the filter
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.Account) + "'";
                accountRefName = transaction.Account;
                accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());


                // linenum is 2 at this point, so the returned line carries Id 2. Its sign does not
                // matter, because BuildDepositLine writes the absolute amount.
                result = BuildDepositLine((double)transaction.Amount, linenum, System.Web.HttpUtility.HtmlEncode(memo), System.Web.HttpUtility.HtmlEncode(accountRefName),
                        accountRefId, customerJobRef, customerJobrefId, classRefName, classRefId);

                return result;
            }
            else
            {

                // ReadXml infers tables from the TranItems XML, and each row of the first table
                // becomes one deposit line. Lines are numbered from 1, since this branch writes no
                // bank line.
                DataSet dataSet = new DataSet();
                int i = 0;
                StringReader readXML = new StringReader(transaction.TranItems);
                dataSet.ReadXml(readXML);
                for (i = 0; i <= dataSet.Tables[0].Rows.Count - 1; i++)
                {
                    // XmlConvert.DecodeName turns _xHHHH_ escape sequences back into characters
                    // and leaves other text unchanged.
                    accountRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Account"].ToString());
                    // set the filter
                    dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(accountRefName) + "'";
                    accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());

                    // A DataRow indexer yields DBNull.Value rather than null for a missing value,
                    // and DBNull prints as an empty string, so the inner IsNullOrEmpty test is
                    // what skips empty cells. A column absent from every row is not in the
                    // inferred table, and reading it throws.
                    if (dataSet.Tables[0].Rows[i]["CustomerJob"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString()))
                        {
                            customerJobRef = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString());
                            dvCustomerJobs.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(customerJobRef) + "'";
                            customerJobrefId = int.Parse(dvCustomerJobs[0]["Id"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Billable"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Billable"].ToString()))
                        {
                            // Only the exact text True sets billable; string.Equals is
                            // case-sensitive, so true or 1 reads as false.
                            billable = dataSet.Tables[0].Rows[i]["Billable"].ToString().Equals("True");
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Memo"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Memo"].ToString()))
                        {
                            memo = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Memo"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["TranClass"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["TranClass"].ToString()))
                        {
                            classRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["TranClass"].ToString());
                            dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(classRefName) + "'";
                            classRefId = dvClasses[0]["Id"].ToString();
                        }
                    }


                    // The amount is decoded, parsed with the current culture, then made
                    // non-negative. For example, -25.5 becomes 25.5, so a row's sign never reaches
                    // its line.
                    double Amount = double.Parse(XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Amount"].ToString()));
                    if (Amount < 0)
                    {
                        Amount = -Amount;
                    }
                    // This appends rather than assigns, so the result joins all rows in row order
                    // with Ids 1, 2, 3 and so on.
                    result += BuildDepositLine(Amount, linenum, System.Web.HttpUtility.HtmlEncode(memo), System.Web.HttpUtility.HtmlEncode(accountRefName),
                    accountRefId, System.Web.HttpUtility.HtmlEncode(customerJobRef), customerJobrefId, System.Web.HttpUtility.HtmlEncode(classRefName), classRefId);
                    linenum++;
                }
                return result;
            }
        }

        /// <summary>
        /// Builds a journal entry's Line elements: first an offsetting bank-account line with Id 1,
        /// then either the account line or one line per TranItems row. BuildJournalLine chooses
        /// each line's posting side from the sign of its amount.
        /// </summary>
        public string BuildJournalLines(BankTransactionsRow transaction)
        {
            string cls = string.Empty;
            string accountRefName = string.Empty;
            string classRefName = string.Empty;
            string customerJobRef = string.Empty;
            string memo = string.Empty;
            int accountRefId = 0;
            string classRefId = string.Empty;
            int customerJobrefId = 0;
            bool billable = false;
            int linenum = 1;
            string result = string.Empty;

            //  Add Offsetting line first

            if (string.IsNullOrEmpty(transaction.TranItems) & transaction.Account.Length > 0)
            {
                // set the filter
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
                accountRefName = transaction.BankAcct;
                accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());
                // The offset negates the amount through its current-culture string. A transaction
                // amount of 50 is sent as -50, so BuildJournalLine writes Amount 50 with
                // PostingType Debit.
                result = BuildJournalLine(-double.Parse(transaction.Amount.ToString()), 1, "", accountRefName, accountRefId, "", 0, "", "");

                linenum++;

                memo = System.Web.HttpUtility.HtmlEncode(transaction.Memo);

                if (!string.IsNullOrEmpty(transaction.TranClass))
                {
                    dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.TranClass) + "'";
                    classRefName = System.Web.HttpUtility.HtmlEncode(transaction.TranClass);

                    classRefId = dvClasses[0]["Id"].ToString();
                }

                if (!string.IsNullOrEmpty(transaction.CustomerJob))
                {
                    dvCustomerJobs.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.CustomerJob) + "'";
                    customerJobRef = System.Web.HttpUtility.HtmlEncode(transaction.CustomerJob);
                    customerJobrefId = int.Parse(dvCustomerJobs[0]["Id"].ToString());
                }


                // set the filter
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.Account) + "'";
                accountRefName = transaction.Account;
                accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());


                // Appended after the offset with Id 2. A positive amount such as 50 becomes a
                // Credit of 50, balancing the Debit above. A negative amount such as -50 swaps the
                // sides: the offset becomes a Credit and this line a Debit.
                result += BuildJournalLine((double)transaction.Amount, linenum, System.Web.HttpUtility.HtmlEncode(memo), System.Web.HttpUtility.HtmlEncode(accountRefName),
                        accountRefId, customerJobRef, customerJobrefId, classRefName, classRefId);

                return result;
            }
            else
            {

                // Unlike the deposit builder, this branch writes the bank offset line first, so
                // item rows are numbered from 2.
                DataSet dataSet = new DataSet();
                int i = 0;
                StringReader readXML = new StringReader(transaction.TranItems);
                dataSet.ReadXml(readXML);

                // set the filter
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.BankAcct) + "'";
                accountRefName = transaction.BankAcct;
                accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());
                // The offset carries the whole transaction Amount, not the sum of the rows. Since
                // every row posts as a Credit of its absolute value, the entry balances only when
                // those values add up to Amount.
                result = BuildJournalLine(-double.Parse(transaction.Amount.ToString()), 1, "", accountRefName, accountRefId, "", 0, "", "");
                linenum++;

                for (i = 0; i <= dataSet.Tables[0].Rows.Count - 1; i++)
                {
                    accountRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Account"].ToString());
                    // set the filter
                    dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(accountRefName) + "'";
                    accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());

                    if (dataSet.Tables[0].Rows[i]["CustomerJob"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString()))
                        {
                            customerJobRef = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString());
                            dvCustomerJobs.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(customerJobRef) + "'";
                            customerJobrefId = int.Parse(dvCustomerJobs[0]["Id"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Billable"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Billable"].ToString()))
                        {
                            billable = dataSet.Tables[0].Rows[i]["Billable"].ToString().Equals("True");

                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Memo"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Memo"].ToString()))
                        {
                            memo = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Memo"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["TranClass"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["TranClass"].ToString()))
                        {
                            classRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["TranClass"].ToString());
                            dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(classRefName) + "'";
                            classRefId = dvClasses[0]["Id"].ToString();
                        }
                    }


                    // Row amounts are made non-negative, so every non-zero row posts as a Credit
                    // in BuildJournalLine, and a zero row posts as a Debit of 0.
                    double Amount = double.Parse(XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Amount"].ToString()));
                    if (Amount < 0)
                    {
                        Amount = -Amount;
                    }

                    // Row lines collect in cls while the offset stays in result, so the return
                    // always puts the offset first.
                    cls += BuildJournalLine(Amount, linenum, System.Web.HttpUtility.HtmlEncode(memo), System.Web.HttpUtility.HtmlEncode(accountRefName),
                    accountRefId, System.Web.HttpUtility.HtmlEncode(customerJobRef), customerJobrefId, System.Web.HttpUtility.HtmlEncode(classRefName), classRefId);
                    linenum++;
                }


                return result + cls;
            }
        }


        /// <summary>
        /// Builds account-based expense lines. No bank offset line is added, so numbering starts at
        /// 1 in both paths.
        /// </summary>
        public string BuildAccountBaseExpenseLines(BankTransactionsRow transaction)
        {

            string cls = string.Empty;
            string accountRefName = string.Empty;
            string classRefName = string.Empty;
            string customerJobRef = string.Empty;
            string memo = string.Empty;
            int accountRefId = 0;
            string classRefId = string.Empty;
            int customerJobrefId = 0;
            bool billable = false;
            int linenum = 1;
            string result = string.Empty;



            if (string.IsNullOrEmpty(transaction.TranItems) & transaction.Account.Length > 0)
            {
                // set the filter
                dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.Account) + "'";
                accountRefName = transaction.Account;
                accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());

                memo = System.Web.HttpUtility.HtmlEncode(transaction.Memo);

                if (!string.IsNullOrEmpty(transaction.TranClass))
                {
                    dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.TranClass) + "'";
                    classRefName = System.Web.HttpUtility.HtmlEncode(transaction.TranClass);
                    // Unlike the deposit and journal builders, this path checks for an unknown
                    // class or customer job before indexing the view and throws with its own
                    // message.
                    if (dvClasses.Count == 0)  throw new System.Exception("Invalid Class.");
                    classRefId = dvClasses[0]["Id"].ToString();
                }

                if (!string.IsNullOrEmpty(transaction.CustomerJob))
                {
                    dvCustomerJobs.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(transaction.CustomerJob) + "'";
                    if (dvCustomerJobs.Count == 0) throw new System.Exception("Invalid CustomerJob.");
                    customerJobRef = System.Web.HttpUtility.HtmlEncode(transaction.CustomerJob);
                    customerJobrefId = int.Parse(dvCustomerJobs[0]["Id"].ToString());
                }



                // The sign is removed by comparing the transaction amount itself before converting
                // to double. For example, -40 becomes 40.
                double Amount = (double)((transaction.Amount < 0) ? -transaction.Amount : transaction.Amount);

                // The single-account path passes transaction.Billable directly, while the
                // TranItems path uses the value parsed from each row.
                result = BuildAccountBasedExpenseXML(Amount, linenum, System.Web.HttpUtility.HtmlEncode(memo), System.Web.HttpUtility.HtmlEncode(accountRefName),
                    accountRefId, transaction.Billable, customerJobRef, customerJobrefId, classRefName, classRefId);

                return result;
            }
            else
            {


                DataSet dataSet = new DataSet();
                int i = 0;
                StringReader readXML = new StringReader(transaction.TranItems);
                dataSet.ReadXml(readXML);
                for (i = 0; i <= dataSet.Tables[0].Rows.Count - 1; i++)
                {
                    accountRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Account"].ToString());
                    // set the filter
                    dvAccounts.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(accountRefName) + "'";
                    accountRefId = int.Parse(dvAccounts[0]["ID"].ToString());

                    if (dataSet.Tables[0].Rows[i]["CustomerJob"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString()))
                        {
                            customerJobRef = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString());
                            dvCustomerJobs.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(customerJobRef) + "'";
                            customerJobrefId = int.Parse(dvCustomerJobs[0]["Id"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Billable"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Billable"].ToString()))
                        {
                            // Like memo, class and customer job, billable keeps the last non-empty
                            // value seen. Rows whose Billable reads True then empty both post as
                            // billable.
                            billable = dataSet.Tables[0].Rows[i]["Billable"].ToString().Equals("True");
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Memo"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Memo"].ToString()))
                        {
                            memo = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Memo"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["TranClass"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["TranClass"].ToString()))
                        {
                            classRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["TranClass"].ToString());
                            dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(classRefName) + "'";
                            classRefId = dvClasses[0]["Id"].ToString();
                        }
                    }


                    double Amount = double.Parse(XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Amount"].ToString()));
                    if (Amount < 0)
                    {
                        Amount = -Amount;
                    }
                    cls += BuildAccountBasedExpenseXML(Amount, linenum, System.Web.HttpUtility.HtmlEncode(memo), System.Web.HttpUtility.HtmlEncode(accountRefName),
                    accountRefId, billable, System.Web.HttpUtility.HtmlEncode(customerJobRef), customerJobrefId, System.Web.HttpUtility.HtmlEncode(classRefName), classRefId);
                    linenum++;
                }
                return cls;

            }

        }

        /// <summary>
        /// Builds item-based expense lines. With no TranItems it returns an empty string, because
        /// there is no single-item path.
        /// </summary>
        public string BuildItemBaseExpenseLines(BankTransactionsRow transaction)
        {
            string cls = string.Empty;
            string ItemRefName = string.Empty;
            string classRefName = string.Empty;
            string customerJobRef = string.Empty;
            string memo = string.Empty;
            int ItemRefId = 0;
            string classRefId = string.Empty;
            int customerJobrefId = 0;
            bool billable = false;
            int linenum = 1;

            if (!string.IsNullOrEmpty(transaction.TranItems))
            {
                DataSet dataSet = new DataSet();
                int i = 0;
                StringReader readXML = new StringReader(transaction.TranItems);
                dataSet.ReadXml(readXML);
                for (i = 0; i <= dataSet.Tables[0].Rows.Count - 1; i++)
                {
                    // Every row must supply ItemRef, since this column is read without a Columns
                    // check.
                    ItemRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["ItemRef"].ToString());
                    // set the filter
                    dvItems.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(ItemRefName) + "'";
                    if (dvItems.Count == 0) throw new System.Exception("Unknown Item");
                    // Item IDs come from the ListId column of dvItems, whereas BuildInvoiceLines
                    // reads Id from the same view.
                    ItemRefId = int.Parse(dvItems[0]["ListId"].ToString());

                    if (dataSet.Tables[0].Rows[i]["CustomerJob"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString()))
                        {
                            customerJobRef = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["CustomerJob"].ToString());
                            dvCustomerJobs.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(customerJobRef) + "'";
                            if (dvCustomerJobs.Count == 0) throw new System.Exception("Invalid CustomerJob.");
                            customerJobrefId = int.Parse(dvCustomerJobs[0]["Id"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Billable"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Billable"].ToString()))
                        {
                            billable = dataSet.Tables[0].Rows[i]["Billable"].ToString().Equals("True");
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["Memo"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["Memo"].ToString()))
                        {
                            memo = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Memo"].ToString());
                        }
                    }

                    if (dataSet.Tables[0].Rows[i]["TranClass"] != null)
                    {
                        if (!string.IsNullOrEmpty(dataSet.Tables[0].Rows[i]["TranClass"].ToString()))
                        {
                            classRefName = XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["TranClass"].ToString());
                            dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(classRefName) + "'";
                            if (dvClasses.Count == 0) throw new System.Exception("Invalid Class.");

                            classRefId = dvClasses[0]["Id"].ToString();
                        }
                    }
                    // Amount, Rate and Quantity are optional columns. A missing column leaves the
                    // value at 0 for every row, and present values are made non-negative: Rate
                    // 12.5 with Quantity -4 passes 12.5 and 4.
                    double Amount = 0;
                    double quantity = 0;
                    double rate = 0;
                    // Columns.Contains tests the inferred table, so a column exists if any row had
                    // that element. A row without it holds DBNull, whose empty text makes
                    // double.Parse throw.
                    if (dataSet.Tables[0].Columns.Contains("Amount"))
                    {
                        Amount = double.Parse(XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Amount"].ToString()));
                        Amount = (Amount < 0) ? -Amount : Amount;
                    }

                    if (dataSet.Tables[0].Columns.Contains("Rate"))
                    {
                        rate = double.Parse(XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Rate"].ToString()));
                        rate = (rate < 0) ? -rate : rate;
                    }

                    if (dataSet.Tables[0].Columns.Contains("Quantity"))
                    {
                        quantity = double.Parse(XmlConvert.DecodeName(dataSet.Tables[0].Rows[i]["Quantity"].ToString()));
                        quantity = ((quantity < 0) ? -quantity : quantity);
                    }
                    cls += BuildItemBasedExpenseXML(Amount, rate, quantity, linenum, System.Web.HttpUtility.HtmlEncode(memo), System.Web.HttpUtility.HtmlEncode(ItemRefName),
                    ItemRefId, billable, System.Web.HttpUtility.HtmlEncode(customerJobRef), customerJobrefId, System.Web.HttpUtility.HtmlEncode(classRefName), classRefId);
                    linenum++;
                }
            }
            return cls;

        }

        /// <summary>
        /// POSTs an XML body to url, signed with the session's OAuth token, and returns the
        /// response body as text. A first WebException triggers one retry, and a second
        /// WebException is rethrown with the server's response text. A non-web failure whose
        /// message contains parameter_absent triggers one retry at a rebuilt URL.
        /// </summary>
        public string PostXML(string xmlString, string url)
        {
            // The full payload is logged at debug level before any network call.
            log.Debug("XML Post:  \n" + xmlString + "\n End of Post");

            IConsumerRequest conReq = QBOSession.Request();

            // Set on the shared ConsumerContext before signing, so OAuth parameters travel in the
            // Authorization header. The setting stays on the context for later requests as well.
            QBOSession.ConsumerContext.UseHeaderForOAuthParameters = true;
            // The body is sent as UTF-8 bytes.
            conReq = conReq.Post().WithRawContentType("application/xml").WithRawContent(Encoding.UTF8.GetBytes(xmlString));

            conReq = conReq.ForUrl(url);

            string response;
            try
            {
                // ReadBody performs the signed request, so failures of the POST itself surface
                // here.
                conReq = conReq.SignWithToken();
                response = conReq.ReadBody();
            }
            catch (WebException)
            {
                try
                {
                    IConsumerRequest conReq1 = QBOSession.Request();
                    QBOSession.ConsumerContext.UseHeaderForOAuthParameters = true;
                    conReq1 = conReq1.Post().WithRawContentType("application/xml").WithRawContent(Encoding.UTF8.GetBytes(xmlString));
                    // Inserts 9 before the existing RequestID value, so RequestID=123 becomes
                    // RequestID=9123 and the retry carries a different id. A url without
                    // RequestID= is resent unchanged.
                    string newURL = url.Replace("RequestID=", "RequestID=9");
                    conReq1 = conReq1.ForUrl(newURL);
                    conReq1 = conReq1.SignWithToken();
                    response = conReq1.ReadBody();
                }
                catch (WebException wex)
                {
                    // Reads the failed retry's error body and throws it joined to the exception
                    // message. This leaves PostXML directly, because a catch clause does not
                    // handle exceptions thrown inside a sibling catch of the same try.
                    using (Stream strm = wex.Response.GetResponseStream())
                    {
                        strm.Position = 0;
                        string txt = (new StreamReader(strm)).ReadToEnd();
                        throw new Exception(wex.Message + txt);
                    }
                }
            }
            catch (Exception ex)
            {
                // Reached only for non-WebException failures of the first attempt. The retry URL
                // keeps everything before the first ? and replaces the whole query with RequestID
                // set to CurrentRequestId, dropping any other parameters.
                if (ex.Message.Contains("parameter_absent"))
                {
                    IConsumerRequest conReq2 = QBOSession.Request();
                    QBOSession.ConsumerContext.UseHeaderForOAuthParameters = true;
                    conReq2 = conReq2.Post().WithRawContentType("application/xml").WithRawContent(Encoding.UTF8.GetBytes(xmlString));
                    string Url2 = url.Split('?')[0] + "?RequestID=" + CurrentRequestId.ToString();
                    conReq2 = conReq2.ForUrl(Url2);
                    conReq2 = conReq2.SignWithToken();
                    response = conReq2.ReadBody();
                }
                else
                {
                    // After logging, throw; rethrows the same exception with its original stack
                    // trace.
                    Logger.log.Debug("Error posting", ex);
                    throw;
                }
            }
            return response;
        }

        /// <summary>
        /// Builds one journal Line from names the caller has already encoded. Names go into the
        /// name attribute, and the memo into Description, as given. The order is Id, Amount,
        /// optional Description, DetailType, then the detail block.
        /// </summary>
        public string BuildJournalLine(double amount, int id, string memo, string accountRefName, int accountRefId,
            string entityRef, int entityRefId, string classRefName, string classRefId)
        {
            double A = ((amount > 0) ? amount : -amount);

            // Numbers are formatted with the invariant culture.
            string cls = string.Format("<Line>" + Environment.NewLine + " <Id>{0}</Id>" + Environment.NewLine +
                "<Amount>{1}</Amount>" + Environment.NewLine, id.ToString(),
            A.ToString(System.Globalization.CultureInfo.InvariantCulture));
            if (!string.IsNullOrEmpty(memo)) cls += "<Description>" + memo + "</Description>" + Environment.NewLine;
            cls += "<DetailType>JournalEntryLineDetail</DetailType>" + Environment.NewLine + "<JournalEntryLineDetail>" + Environment.NewLine;
            // Only amount > 0 gives Credit, so zero falls to Debit. -75.25 and 75.25 both write
            // Amount 75.25, but on opposite sides.
            cls += ((amount > 0) ? "<PostingType>Credit</PostingType>" : "<PostingType>Debit</PostingType>") + Environment.NewLine; 
            cls += string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>" + Environment.NewLine, accountRefName, accountRefId.ToString());
            // EntityRef and ClassRef are written only when the name is non-empty; otherwise their
            // ID arguments are ignored. AccountRef is always written, even with ID 0.
            if (!string.IsNullOrEmpty(entityRef)) cls += string.Format("<EntityRef name=\"{0}\">{1}</EntityRef>" + Environment.NewLine, entityRef, entityRefId.ToString());
            if (!string.IsNullOrEmpty(classRefName)) cls += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());

            cls += Environment.NewLine + "</JournalEntryLineDetail>" + Environment.NewLine + "</Line>";

            return cls;

        }

        /// <summary>
        /// Same shape as BuildJournalLine but with DepositLineDetail and no PostingType, so the
        /// sign of amount is dropped entirely: -30 and 30 produce identical lines.
        /// </summary>
        public string BuildDepositLine(double amount, int id, string memo, string accountRefName, int accountRefId,
            string entityRef, int entityRefId, string classRefName, string classRefId)
        {
            double A = ((amount > 0) ? amount : -amount);

            // For example, 1234.5 is written as 1234.5 in every culture, never as 1234,5.
            string cls = string.Format("<Line>" + Environment.NewLine + " <Id>{0}</Id>" + Environment.NewLine +
                "<Amount>{1}</Amount>" + Environment.NewLine, id.ToString(),
            A.ToString(System.Globalization.CultureInfo.InvariantCulture));

            if (!string.IsNullOrEmpty(memo)) cls += "<Description>" + memo + "</Description>" + Environment.NewLine;
            cls += "<DetailType>DepositLineDetail</DetailType>" + Environment.NewLine + "<DepositLineDetail>" + Environment.NewLine;
            cls += string.Format("<AccountRef name=\"{0}\">{1}</AccountRef>" + Environment.NewLine, accountRefName, accountRefId.ToString());
            if (!string.IsNullOrEmpty(entityRef)) cls += string.Format("<EntityRef name=\"{0}\">{1}</EntityRef>" + Environment.NewLine, entityRef, entityRefId.ToString());
            if (!string.IsNullOrEmpty(classRefName)) cls += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());

            cls += Environment.NewLine + "</DepositLineDetail>"+ Environment.NewLine + "</Line>";

            return cls;
        }

        /// <summary>
        /// Builds one sales line per row of lines, numbered from 1. Unlike the bank builders, class
        /// and item are reset on every row. A row without ClassRef or ItemRef gets an empty name
        /// and ID 0, not the previous row's values.
        /// </summary>
        public string BuildInvoiceLines(ItemLineDataTable lines)
        {
            string cls = string.Empty;
            string classRefName = string.Empty;
            string ItemRefName = string.Empty;
            string classRefId = string.Empty;
            string ItemRefId = string.Empty;      
            double amount = 0;
 

            int linenum = 1;


            for(int a = 0; a <= lines.Count -1; a++)
            {
                if (!string.IsNullOrEmpty(lines[a].ClassRef))
                {
                    dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(lines[a].ClassRef) + "'";
                    classRefName = System.Web.HttpUtility.HtmlEncode(lines[a].ClassRef);
                    // There is no count check here, so a class name with no match makes the view
                    // indexer throw.
                    classRefId = dvClasses[0]["Id"].ToString();
                }
                else
                {
                    classRefName = string.Empty;
                    classRefId = "0";
                }

                if (!string.IsNullOrEmpty(lines[a].ItemRef))
                {
                    dvItems.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(lines[a].ItemRef) + "'";
                    ItemRefName = System.Web.HttpUtility.HtmlEncode(lines[a].ItemRef);
                    // The item ID is read from the Id column and kept as a string.
                    ItemRefId = dvItems[0]["Id"].ToString();
                }
                else
                {
                    ItemRefName = string.Empty;
                    ItemRefId = "0";
                }

                // Amount and Quantity pass through with their signs, unlike the expense builders,
                // which take absolute values.
                cls += BuildSalesLineItemXML(lines[a].Amount, linenum, System.Web.HttpUtility.HtmlEncode(lines[a].Memo), 
                    System.Web.HttpUtility.HtmlEncode(ItemRefName), ItemRefId, System.Web.HttpUtility.HtmlEncode(classRefName), classRefId, lines[a].Quantity);
                linenum++;

            }
            return cls;
        }
 
        /// <summary>
        /// Builds one sales Line. Amount keeps its sign and, like Qty, is formatted with the
        /// invariant culture.
        /// </summary>
        public string BuildSalesLineItemXML(double amount, int id, string memo, string itemRefName, string itemRefId, string classRefName, string classRefId, double quantity)
        {
            string cls = string.Format("<Line>" + Environment.NewLine + " <Id>{0}</Id>" + Environment.NewLine +
                "<Amount>{1}</Amount>" + Environment.NewLine , id.ToString(),
            amount.ToString(System.Globalization.CultureInfo.InvariantCulture));

            if (!string.IsNullOrEmpty(memo)) cls += "<Description>" + memo + "</Description>" + Environment.NewLine;
            cls += "<DetailType>SalesItemLineDetail</DetailType>" + Environment.NewLine +
                "<SalesItemLineDetail>" + Environment.NewLine ;
            // ItemRef is always written, so a row with no item still sends an empty name with ID
            // 0.
            cls += string.Format("<ItemRef name=\"{0}\">{1}</ItemRef>" + Environment.NewLine, itemRefName, itemRefId.ToString());
            // Qty appears only when above zero, so a quantity of 0 or below is left out of the
            // line.
            if (quantity > 0 ) cls += "<Qty>" + quantity.ToString(System.Globalization.CultureInfo.InvariantCulture) + "</Qty>" + Environment.NewLine;
            // ClassRef needs a non-empty name. The ID 0 that BuildInvoiceLines sets alongside an
            // empty name therefore never reaches the XML.
            if (!string.IsNullOrEmpty(classRefName)) cls += string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());

            cls += "</SalesItemLineDetail>" + Environment.NewLine  + "</Line>";

            return cls;
        }
    }

    /// <summary>
    /// Derives from the OAuth library's TokenBase. Serializable lets runtime serializers store this
    /// type together with AuthorizedDate.
    /// </summary>
    [System.Serializable()]
    public class QBOTokenBase : DevDefined.OAuth.Framework.TokenBase
    {
        /// <summary>
        /// Holds DateTime.MinValue until code assigns it, so an unset value can be told apart from
        /// any real date.
        /// </summary>
        public System.DateTime AuthorizedDate = DateTime.MinValue;
    } 
}
