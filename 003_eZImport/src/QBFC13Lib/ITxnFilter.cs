/*
 * Exposes a date-range choice object of a COM transaction filter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330228-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface ITxnFilter : IQBBase
    {
        /// <summary>
        /// Uses dispatch id 5, on both the property and its getter, and returns an interface
        /// wrapper.
        /// </summary>
        [DispId(5)]
        IORDateRangeFilter ORDateRangeFilter
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
