// Stands in for the SDK's Intuit.Ipp.Core: the service context (company id, validator, configuration)
// that DataService and QueryService send their requests with. Only what eZImport calls.
namespace Intuit.Ipp.Core
{
    using Intuit.Ipp.Security;

    /// <summary>Kind of service a context talks to.</summary>
    public enum IntuitServicesType
    {
        QBO,
    }

    /// <summary>Company (realm), sign-in and settings for the requests made through it.</summary>
    public class ServiceContext
    {
        public ServiceContext(string realmId, IntuitServicesType serviceType, OAuth2RequestValidator requestValidator)
        {
            RealmId = realmId;
            ServiceType = serviceType;
            RequestValidator = requestValidator;
            IppConfiguration = new IppConfiguration();
        }

        public string RealmId { get; private set; }

        public IntuitServicesType ServiceType { get; private set; }

        public OAuth2RequestValidator RequestValidator { get; private set; }

        public IppConfiguration IppConfiguration { get; private set; }
    }

    /// <summary>Settings of a context: API minor version and service host.</summary>
    public class IppConfiguration
    {
        public IppConfiguration()
        {
            MinorVersion = new MinorVersion();
            BaseUrl = new BaseUrl();
        }

        public MinorVersion MinorVersion { get; private set; }

        public BaseUrl BaseUrl { get; private set; }
    }

    /// <summary>Minor version sent as ?minorversion= with each request (none when empty).</summary>
    public class MinorVersion
    {
        public string Qbo { get; set; }
    }

    /// <summary>Service host, e.g. "https://127.0.0.1:5443"; requests go to {Qbo}/v3/company/{realm}/...</summary>
    public class BaseUrl
    {
        public string Qbo { get; set; }
    }
}
