/*
 * Gives read-only COM access to a serial-number adjustment object and an inventory site location
 * reference. Callers only read, because no setters are declared.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330946-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ISerialNumberAdjustment : IQBBase
    {
        /// <summary>
        /// Property and getter both carry dispatch id 4. The result is marshaled as a COM interface
        /// pointer, not a managed object.
        /// </summary>
        [DispId(4)]
        IORSerialNumberAdjustment ORSerialNumberAdjustment
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Dispatch id 5 is repeated on the getter so that name-based and id-based calls resolve
        /// alike.
        /// </summary>
        [DispId(5)]
        IQBBaseRef InventorySiteLocationRef
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
