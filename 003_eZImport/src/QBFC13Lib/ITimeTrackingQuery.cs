/*
 * Gives read access to a nested IORTimeTrackingTxnQuery object of a COM query object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330279-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ITimeTrackingQuery : IQBBase
    {
        /// <summary>
        /// This member uses dispatch id 7, not 4, on both the property and the getter.
        /// </summary>
        [DispId(7)]
        IORTimeTrackingTxnQuery ORTimeTrackingTxnQuery
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(7)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
