// Stand-in for the desktop accounting program's COM SDK (QBFC13Lib): the session manager. No desktop
// program is behind it: a session opens a company kept in an XML file (see Company) and DoRequests
// answers every request of a message set from that company, writing it back when it changed.
using System;
using System.Runtime.InteropServices;
using System.Xml.Linq;

namespace QBFC13Lib
{
    public class QBSessionManager
    {
        bool connected;
        Company company;

        public IQBAuthPreferences QBAuthPreferences { get; } = QBObject.Wrap<IQBAuthPreferences>(new XElement("AuthPreferences"), false);

        /// <summary>The qbXML versions the company answers to.</summary>
        public string[] QBXMLVersionsForSession => new[] { "1.0", "2.0", "3.0", "4.0", "5.0", "6.0", "7.0", "8.0", "10.0", "11.0", "12.0", "13.0" };

        public void OpenConnection2(string appID, string appName, ENConnectionType connType) => connected = true;

        public void CloseConnection()
        {
            company = null;
            connected = false;
        }

        /// <summary>
        /// Opens the company file; an empty name opens the company named by QBFC_COMPANY (environment
        /// variable or appSettings key), else QBFC13Company.xml beside this assembly. See Company.Open.
        /// </summary>
        public void BeginSession(string qbFile, ENOpenMode openMode)
        {
            if (!connected) throw Fault(0x80040410, "OpenConnection2 has not been called or did not succeed.");
            if (company != null) throw Fault(0x80040420, "A session has already begun; call EndSession first.");
            company = Company.Open(qbFile);
        }

        public void EndSession() => company = null;

        public IMsgSetRequest CreateMsgSetRequest(string country, short major, short minor) =>
            QBObject.Wrap<IMsgSetRequest>(new XElement("QBXMLMsgsRq", new XAttribute("country", country), new XAttribute("version", major + "." + minor)), false);

        public IMsgSetResponse DoRequests(IMsgSetRequest request)
        {
            if (company == null) throw Fault(0x80040424, "BeginSession method has not been called or did not succeed.");
            return QBObject.Wrap<IMsgSetResponse>(company.Answer(((QBObject)request).Node), true);
        }

        internal static COMException Fault(uint code, string message) => new COMException(message, unchecked((int)code));
    }
}
