/*
 * Exposes two parts of a COM transaction filter: a date-range choice object and an entity filter
 * object. Both are read-only and reached by dispatch ids 5 and 6.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330277-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ITimeTrackingTxnFilter : IQBBase
    {
        /// <summary>
        /// The getter is forwarded through COM, and the result is wrapped as an interface.
        /// </summary>
        [DispId(5)]
        IORDateRangeFilter ORDateRangeFilter
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Returns the ITimeTrackingEntityFilter interface declared alongside, so callers can reach
        /// its own nested choice object.
        /// </summary>
        [DispId(6)]
        ITimeTrackingEntityFilter TimeTrackingEntityFilter
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(6)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
