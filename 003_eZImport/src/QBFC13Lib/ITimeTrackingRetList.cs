/*
 * Wraps a COM list of time-tracking records. Callers read Count and then fetch entries one at a
 * time through GetAt.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF331073-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ITimeTrackingRetList : IQBBase
    {
        /// <summary>
        /// The int index goes straight to the COM object, and the matching ITimeTrackingRet comes
        /// back as an interface wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITimeTrackingRet GetAt(int index);

        [DispId(5)]
        int Count
        {
            // Count is a plain int, so no interface marshaling is applied.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(5)]
            get;
        }
    }
}
