/*
 * Sends invoice lines and read queries to the QuickBooks Online v3 API and keeps each
 * configuration's realm id and refresh token in a small file. BuildInvoiceLines maps class and
 * item names to ids through dvClasses and dvItems, then joins the Line elements that
 * BuildSalesLineItemXML returns. QboApiCall sends a GET with the bearer token. On a 401 it
 * refreshes the tokens through _oAuth2Base and retries once. GetOAuth2Tokens gets tokens from the
 * authorization dialog and checks them with a companyinfo query. It then saves them in plain text
 * or, when SoftwareKey is set, encrypted. The matching Read method must later read the same file.
 */
using DevDefined.OAuth.Consumer;
using DevDefined.OAuth.Framework;
using DevDefined.OAuth.Storage.Basic;
using log4net;
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Windows.Forms;
using System.Diagnostics;
using System.Globalization;

using VelvoTix.CommonClasses;
using VelvoTix.CommonClasses.CommonFucntions;
using VelvoTix.CommonClasses.CommonTables;
using OAuth2Base;
using System.Web;
using AcctingBaseClass;

namespace QuickBooksOnline
{
    public partial class QBOProviderOAuth2 : AcctSoftBaseClass
    {
        /// <summary>
        /// QboApiCall logs successful replies through this logger.
        /// </summary>
        protected static ILog _log = LogManager.GetLogger("QBO_OAuth2");

        /// <summary>
        /// These are static, so every instance of the class shares one value.
        /// </summary>
        public static string ProvidedClientId = string.Empty;
        public static string ProvidedClientSecret = string.Empty;
        public static string ProvidedBaseURL = "quickbooks.api.intuit.com";
        public static string ProvideOAuthSite = "https://www.oauth-helper.example/OAuth2/OAuth2Init";
        public static string ProvidedDiscoveryUri = "https://api.intuit.com/.well-known/openid_configuration/";

        public static bool retryConnection = true;

        /// <summary>
        /// Returns the Line elements of all rows joined into one string. An empty table gives an
        /// empty string.
        /// </summary>
        public string BuildInvoiceLines(ItemLineDataTable lines)
        {
            string sXml = string.Empty;
            string sClassRef = string.Empty;
            string sItemRef = string.Empty;
            string sClassRefName = string.Empty;
            string sItemRefId = string.Empty;
            string sClassRefId = string.Empty;
            double quantity = 0;

            // i starts at 1, so line Ids are 1-based. Three rows give Ids 1, 2 and 3 while iter
            // runs from 0 to 2.
            for (int i = 1, iter = 0; iter <= lines.Count - 1; iter++, i++)
            {
                if (!string.IsNullOrEmpty(lines[iter].ClassRef))
                {
                    //Filter out quotes before searching
                    dvClasses.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(lines[iter].ClassRef) + "'";

                    sClassRefName = HttpUtility.HtmlEncode(lines[iter].ClassRef);
                    // The Id comes from the first row that matches the filter, so the class name
                    // must exist in dvClasses. With no match the indexer throws.
                    sClassRefId = dvClasses[0]["Id"].ToString();
                }
                else
                {
                    sClassRefName = string.Empty;
                    // This id is never written, because BuildSalesLineItemXML leaves out ClassRef
                    // when the name is empty.
                    sClassRefId = "0";
                }

                if (!string.IsNullOrEmpty(lines[iter].ItemRef))
                {
                    //Filter out quotes before searching
                    dvItems.RowFilter = "FullName like '" + CommonFunctions.FilterSafeString(lines[iter].ItemRef) + "'";

                    sItemRef = HttpUtility.HtmlEncode(lines[iter].ItemRef);
                    sItemRefId = dvItems[0]["Id"].ToString();
                }
                else
                {
                    sItemRef = string.Empty;
                    // Unlike the class id, this "0" is written, because ItemRef is always emitted.
                    sItemRefId = "0";
                }                
                
                // The memo and the reference names are HTML-encoded here, since
                // BuildSalesLineItemXML inserts them as given.
                sXml = sXml + BuildSalesLineItemXML(lines[iter].Amount, i, HttpUtility.HtmlEncode(lines[iter].Memo), sItemRef, sItemRefId, sClassRefName, sClassRefId, lines[iter].Quantity);
            }

            return sXml;
        }

        /// <summary>
        /// Builds one SalesItemLineDetail Line element by joining strings. Text values are not
        /// escaped, so callers must encode them first.
        /// </summary>
        public string BuildSalesLineItemXML(double amount, int id, string memo, string itemRefName, string itemRefId, string classRefName, string classRefId, double quantity)
        {
            string AlineXml = string.Format("<Line>" + Environment.NewLine
                                          + " <Id>{0}</Id>"  + Environment.NewLine 
                                          + "<Amount>{1}</Amount>" + Environment.NewLine, id.ToString(), amount.ToString(CultureInfo.InvariantCulture));

            if (!string.IsNullOrEmpty(memo))
                AlineXml = AlineXml + "<Description>" + memo + "</Description>" + Environment.NewLine;
            
            AlineXml = AlineXml + "<DetailType>SalesItemLineDetail</DetailType>" + Environment.NewLine
                                + "<SalesItemLineDetail>" + Environment.NewLine;

            AlineXml = AlineXml + string.Format("<ItemRef name=\"{0}\">{1}</ItemRef>" + Environment.NewLine, itemRefName, itemRefId.ToString());

            // A zero or negative quantity leaves out the Qty element.
            if (quantity > 0)
                AlineXml = AlineXml + "<Qty>" + quantity.ToString(CultureInfo.InvariantCulture) + "</Qty>" + Environment.NewLine;

            if (!string.IsNullOrEmpty(classRefName))
                AlineXml = AlineXml + string.Format("<ClassRef name=\"{0}\">{1}</ClassRef>" + Environment.NewLine, classRefName, classRefId.ToString());

            AlineXml = AlineXml + "</SalesItemLineDetail>" + Environment.NewLine
                                + "</Line>";

            return AlineXml;
        }

        /// <summary>
        /// Returns the response body on success. It returns null when the realm is empty, when the
        /// retry is skipped or when a WebException is not a protocol error. It returns an empty
        /// string after a logged error body. Callers test the result with IsNullOrEmpty.
        /// </summary>
        private string QboApiCall(string callString, bool retryOn401 = true)
        {
            string strResp = null;
            
            try
            {
                // With no realm id no request is sent, and null is returned.
                if (_realmId != "")
                {
                    string qboApiUrl = string.Format("https://{0}/v3/company/{1}/{2}", _qboBaseUrl, _realmId, callString);
                    
                    HttpWebRequest request = (HttpWebRequest)WebRequest.Create(qboApiUrl);
                    request.Method = "GET";
                    request.Headers.Add(string.Format("Authorization: Bearer {0}", _accessToken));
                    request.ContentType = "application/json;charset=UTF-8";

                    request.Accept = "*/*";

                    HttpWebResponse response;
                    try
                    {
                        response = (HttpWebResponse)request.GetResponse();
                    }
                    catch (WebException wex)
                    {
                        // A 401 is caught here so that the refresh path below can run. Any other
                        // status, or a missing response, is rethrown to the outer catch.
                        response = wex.Response as HttpWebResponse;
                        if (response == null || response.StatusCode != HttpStatusCode.Unauthorized)
                            throw;
                    }

                    if (response.StatusCode == HttpStatusCode.Unauthorized)
                    {
                        log.Debug("Invalid/Expired Access Token.");
                        // The token is cleared before the refresh. If the refresh does not set a
                        // new token, the retry test below fails.
                        _accessToken = string.Empty;

                        // Updates _refreshToken and _accessToken in place through ref.
                        _oAuth2Base.PerformRefreshToken(_clientId, _clientSecret, ref _refreshToken, ref _accessToken);

                        if (retryOn401 && !string.IsNullOrEmpty(_accessToken) && !string.IsNullOrEmpty(_refreshToken) && !string.IsNullOrEmpty(_realmId))
                        {
                            // The retry passes false, so one call makes at most two requests.
                            // Without a retry, strResp stays null.
                            strResp = QboApiCall(callString, false);
                        }
                    }
                    else
                    {
                        using (StreamReader reader = new StreamReader(response.GetResponseStream()))
                        {
                            strResp = reader.ReadToEnd();
                            _log.Debug("QBO call successful: " + strResp);
                        }
                    }
                }
            }
            catch (WebException ex)
            {
                // Protocol errors log the status, any WWW-Authenticate header and the body. A
                // non-empty body is then replaced with an empty string.
                if (ex.Status == WebExceptionStatus.ProtocolError)
                {
                    HttpWebResponse resp = ex.Response as HttpWebResponse;
                    if (resp != null)
                    {
                        log.Error("HTTP Status: " + resp.StatusCode.ToString());

                        var authenticate = resp.GetResponseHeader("WWW-Authenticate");
                        if (authenticate != null && authenticate != "")
                        {
                            log.Error(authenticate);
                        }
                        using (StreamReader r = new StreamReader(resp.GetResponseStream()))
                        {
                            strResp = r.ReadToEnd();
                            if (strResp != null && strResp != "")
                            {
                                log.Error(strResp);
                                strResp = "";
                            }
                        }
                    }
                }
            }
            return strResp;
        }

        /// <summary>
        /// Reads the plain token file. The first line is the realm id and the second is the refresh
        /// token. A missing file, or a read error, leaves both values empty.
        /// </summary>
        private void ReadOAuth2(int configId, ref string realmId, ref string refreshToken)
        {
            realmId = string.Empty;
            refreshToken = string.Empty;

            // When TokenLocation is empty, the file lives under the roaming AppData folder as
            // QboOAuth2-{configId}.config. Otherwise it is
            // TokenLocation\eQBOToken-{configId}.config. All four Read and Write methods build the
            // same path.
            string location = string.IsNullOrEmpty(TokenLocation) ? string.Format(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                                                                                       + @"\Selbemex Systems Inc\QboOAuth2-{0}.config"
                    , configId.ToString()) : string.Format(TokenLocation + @"\eQBOToken-{0}.config"
                    , configId.ToString());
            try
            {
                if(File.Exists(location))
                {
                    var reader = File.OpenText(location);
                    realmId = reader.ReadLine();
                    refreshToken = reader.ReadLine();
                    reader.Close();
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error(string.Format("Error reading refreshtoken/realmid {0}", GConfigId), ex);
            }
        }

        private void WriteOAuth2(int configId, string realmId, string refreshToken)
        {
            // A configId of -999 makes this a no-op, so no file is written for it.
            if (configId == -999)
                return;

            string location = string.IsNullOrEmpty(TokenLocation) ? string.Format(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                                                                                       + @"\Selbemex Systems Inc\QboOAuth2-{0}.config"
                                                   , configId.ToString()) : string.Format(TokenLocation + @"\eQBOToken-{0}.config"
                                                   , configId.ToString());

            try
            {
                if (File.Exists(location))
                {
                    // The old file is deleted first, and CreateText then writes a new one.
                    File.Delete(location);
                }

                var outFile = File.CreateText(location);
                outFile.WriteLine(realmId);
                outFile.WriteLine(refreshToken);

                outFile.Close();
                
            }
            catch (Exception ex)
            {
                Logger.log.Error(string.Format("Error writing refreshtoken/realmid {0}", GConfigId), ex);
            }
        }

        /// <summary>
        /// Encrypted counterpart of ReadOAuth2. It decrypts the same file path with SoftwareKey.
        /// </summary>
        private void ReadEOAuth2(int configId, ref string realmId, ref string refreshToken)
        {
            realmId = string.Empty;
            refreshToken = string.Empty;

            string location = string.IsNullOrEmpty(TokenLocation) ? string.Format(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                                                                                       + @"\Selbemex Systems Inc\QboOAuth2-{0}.config"
                    , configId.ToString()) : string.Format(TokenLocation + @"\eQBOToken-{0}.config"
                    , configId.ToString());

            try
            {
                if (File.Exists(location))
                {
                    var encryptedFileContents = CommonFunctions.ReadeDataFromFile(location, SoftwareKey);
                    // The split treats CR and LF as separate separators and drops empty entries.
                    // For example, "123\r\nabc\r\n" gives ["123", "abc"].
                    var lines = encryptedFileContents.Split(Environment.NewLine.ToCharArray(), StringSplitOptions.RemoveEmptyEntries);

                    // With fewer than two non-empty lines, both outputs stay empty.
                    if (lines.Length < 2)
                        return;
                    realmId = lines[0];
                    refreshToken = lines[1];
                }
            }
            catch (Exception ex)
            {
                Logger.log.Error(string.Format("Error reading refreshtoken/realmid {0}", GConfigId), ex);
            }
        }

        /// <summary>
        /// Writes the realm id and refresh token, each followed by a newline, encrypted with
        /// SoftwareKey through WriteDataToFile.
        /// </summary>
        private void WriteEOAuth2(int configId, string realmId, string refreshToken)
        {
            string location = string.IsNullOrEmpty(TokenLocation) ? string.Format(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                                                                                       + @"\Selbemex Systems Inc\QboOAuth2-{0}.config"
                                                   , configId.ToString()) : string.Format(TokenLocation + @"\eQBOToken-{0}.config"
                                                   , configId.ToString());

            try
            {
                if (File.Exists(location))
                {
                    File.Delete(location);
                }

                var sb = new StringBuilder();
                sb.AppendLine(realmId);
                sb.AppendLine(refreshToken);

                CommonFunctions.WriteDataToFile(sb.ToString(), location, SoftwareKey);

            }
            catch (Exception ex)
            {
                Logger.log.Error(string.Format("Error writing refreshtoken/realmid {0}", GConfigId), ex);
            }
        }

        /// <summary>
        /// Runs the interactive authorization. It stores the tokens only when a test query on the
        /// new tokens returns a non-empty reply. The outcome is shown to the user in a message box.
        /// </summary>
        private void GetOAuth2Tokens()
        {
            try
            {
                webviewAuthorization form = new webviewAuthorization();
                form.NavigatetoAuthorization(OAuth2Website, _clientId, _clientSecret,!IsProduction);

                if (form.ShowDialog() == DialogResult.OK)
                {
                    _realmId = form.RealmId;
                    _accessToken = form.O2Auth_AccessToken;
                    // These fields are set before the check, so they keep the new values even when
                    // the check fails.
                    _refreshToken = form.O2Auth_RereshToken;

                    string queryString = string.Format("query?query=select  * from companyinfo");
                    // A companyinfo query checks the new tokens. QboApiCall may refresh them on a
                    // 401 before this result is known.
                    if (!string.IsNullOrEmpty(QboApiCall(queryString)))
                    {
                        // The file format depends on SoftwareKey: plain with no key, encrypted
                        // with a key. Reads must use the method that matches.
                        if (string.IsNullOrEmpty(SoftwareKey))
                        {
                            WriteOAuth2(GConfigId, _realmId, _refreshToken);
                        }
                        else
                        {
                            WriteEOAuth2(GConfigId, _realmId, _refreshToken);
                        }

                        MessageBox.Show("eZ Import is now connected to QuickBooks Online.");
                    }
                    else
                    {
                        MessageBox.Show("Connection to QuickBooks Online failed.");
                    }
                }
                else
                {
                    MessageBox.Show("Connection to QuickBooks Online failed.");
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
    }

    
}
