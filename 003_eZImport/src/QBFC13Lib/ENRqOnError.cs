namespace QBFC13Lib
{
    /// <summary>
    /// The numbers are passed straight to the COM library, so they must not change.
    /// </summary>
    [System.Runtime.InteropServices.TypeIdentifier("0cb030a6-7b72-42ce-b92a-849b4a4a2cfb", "QBFC13Lib.ENRqOnError")]
    public enum ENRqOnError
    {
        /// <summary>
        /// Zero is also default(ENRqOnError), so an uninitialised field means stop.
        /// </summary>
        roeStop = 0,
        roeContinue = 1,
        roeRollback = 2,
    }
}
