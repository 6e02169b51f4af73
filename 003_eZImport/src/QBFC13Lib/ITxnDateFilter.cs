/*
 * Reads the start and end dates of a COM transaction-date filter. Both are returned as IQBDateType
 * interfaces, not .NET DateTime values.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330214-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ITxnDateFilter : IQBBase
    {
        /// <summary>
        /// Dispatch id 4 is on both the property and its getter.
        /// </summary>
        [DispId(4)]
        IQBDateType FromTxnDate
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Id 5 is repeated on the getter so late-bound calls match the property.
        /// </summary>
        [DispId(5)]
        IQBDateType ToTxnDate
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
