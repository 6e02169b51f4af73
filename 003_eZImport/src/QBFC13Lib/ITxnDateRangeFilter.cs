/*
 * Exposes a single IORTxnDateRangeFilter object from a COM date-range filter, through one
 * read-only getter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330564-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ITxnDateRangeFilter : IQBBase
    {
        /// <summary>
        /// Dispatch id 4 is used on both the property and its getter.
        /// </summary>
        [DispId(4)]
        IORTxnDateRangeFilter ORTxnDateRangeFilter
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
