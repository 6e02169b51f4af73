namespace QBFC13Lib
{
    /// <summary>
    /// Keep the numbers matched to the COM library.
    /// </summary>
    public enum ENUnattendedModePrefType
    {
        /// <summary>
        /// There is no member for zero, so default(ENUnattendedModePrefType) is an unnamed value.
        /// </summary>
        umptRequired = 1,
        umptOptional = 2,
    }
}
