namespace QBFC13Lib
{
    /// <summary>
    /// Keep the TypeIdentifier strings and the numbers matched to the COM library.
    /// </summary>
    [System.Runtime.InteropServices.TypeIdentifier("0cb030a6-7b72-42ce-b92a-849b4a4a2cfb", "QBFC13Lib.ENUnattendedModePrefType")]
    public enum ENUnattendedModePrefType
    {
        /// <summary>
        /// There is no member for zero, so default(ENUnattendedModePrefType) is an unnamed value.
        /// </summary>
        umptRequired = 1,
        umptOptional = 2,
    }
}
