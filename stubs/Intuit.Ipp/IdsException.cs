// Stands in for the SDK's Intuit.Ipp.Exception: the error raised when the service answers with a Fault.
namespace Intuit.Ipp.Exception
{
    /// <summary>
    /// A Fault from the service. Message holds each error as "Message: Detail"; InnerException holds
    /// each as "Error {code}: Detail".
    /// </summary>
    [System.Serializable]
    public class IdsException : System.Exception
    {
        public IdsException(string message)
            : base(message)
        {
        }

        public IdsException(string message, System.Exception innerException)
            : base(message, innerException)
        {
        }
    }
}
