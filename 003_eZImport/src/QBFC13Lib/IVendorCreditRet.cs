/*
 * Reads a COM vendor-credit object's transaction ID and edit sequence through read-only
 * properties. Each getter is forwarded to the COM object and marshaled back as an interface.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330511-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface IVendorCreditRet : IQBBase
    {
        /// <summary>
        /// Dispatch id 4 is on both the property and its getter.
        /// </summary>
        [DispId(4)]
        IQBIDType TxnID
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Uses id 7, so the ids 4 and 7 in this interface are not consecutive.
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
