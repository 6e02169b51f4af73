/*
 * Reads a COM object's transaction ID and edit sequence through read-only properties. Each getter
 * has no managed body: the runtime forwards it to the COM object and wraps the returned interface
 * pointer.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330644-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface ISalesReceiptRet : IQBBase
    {
        [DispId(4)]
        IQBIDType TxnID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Dispatch id 7 is on both the property and its getter, so late-bound callers reach the
        /// same member by number.
        /// </summary>
        [DispId(7)]
        IQBStringType EditSequence
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(7)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
