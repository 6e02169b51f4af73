/*
 * Reads four linked values of a time-tracking COM record: customer reference, service item
 * reference, duration and wage payroll item reference. Every getter is forwarded to the COM
 * object, and each result comes back as an interface wrapper.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330811-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ITimeTrackingRet : IQBBase
    {
        /// <summary>
        /// Dispatch ids here are 11, 12, 14 and 16, so they are not consecutive. Each id must match
        /// the one on its own getter.
        /// </summary>
        [DispId(11)]
        IQBBaseRef CustomerRef
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(11)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(12)]
        IQBBaseRef ItemServiceRef
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(12)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Duration comes back as an IQBTimeIntervalType interface rather than a .NET TimeSpan.
        /// </summary>
        [DispId(14)]
        IQBTimeIntervalType Duration
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(14)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Id 16 appears on both the property and its getter.
        /// </summary>
        [DispId(16)]
        IQBBaseRef PayrollItemWageRef
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(16)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
