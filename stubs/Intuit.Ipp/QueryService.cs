// Stands in for the SDK's Intuit.Ipp.QueryFilter: runs query-language statements against the online
// company (wire format at the top of DataService.cs). Only what eZImport calls.
namespace Intuit.Ipp.QueryFilter
{
    using System;
    using System.Collections.ObjectModel;
    using System.Linq;
    using System.Text.RegularExpressions;
    using System.Xml;
    using Intuit.Ipp.Core;
    using Intuit.Ipp.DataService;
    using QuickBooksOnline;

    /// <summary>Queries entities of type T.</summary>
    public class QueryService<T> where T : IntuitEntity
    {
        private static readonly Regex CountQuery = new Regex(@"^\s*select\s+count\s*\(\s*\*\s*\)", RegexOptions.IgnoreCase);

        private readonly ServiceContext _context;

        public QueryService(ServiceContext serviceContext)
        {
            _context = serviceContext;
        }

        /// <summary>
        /// Runs a statement such as "select * from Customer STARTPOSITION 0 MAXRESULTS 1000" and returns
        /// the entities of the answer. "select count(*) from X" answers with totalCount only: the
        /// collection then holds that many empty (null) places, so its Count is the number.
        /// </summary>
        public ReadOnlyCollection<T> ExecuteIdsQuery(string idsQuery)
        {
            XmlDocument answer = IdsRequest.Send(_context, "GET", "query?query=" + Uri.EscapeDataString(idsQuery), null);
            var response = (XmlElement)answer.GetElementsByTagName("QueryResponse", IdsRequest.Namespace).Item(0);
            if (response == null) return new ReadOnlyCollection<T>(new T[0]);
            if (CountQuery.IsMatch(idsQuery))
            {
                int total;
                int.TryParse(response.GetAttribute("totalCount"), out total);
                return new ReadOnlyCollection<T>(new T[total]);
            }
            return new ReadOnlyCollection<T>(IdsRequest.Children(response, typeof(T).Name).Select(IdsRequest.Read<T>).ToList());
        }
    }
}
