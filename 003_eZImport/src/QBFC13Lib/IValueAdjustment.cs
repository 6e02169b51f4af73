/*
 * Reads two nested COM objects of an adjustment record, a quantity-adjustment choice and a
 * value-adjustment choice, using dispatch ids 4 and 5. Both are read-only.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330540-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface IValueAdjustment : IQBBase
    {
        /// <summary>
        /// The getter is forwarded through COM interop and returns an interface wrapper.
        /// </summary>
        [DispId(4)]
        IORQuantityAdjustment ORQuantityAdjustment
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Id 5 is repeated on the getter so id-based calls match the property.
        /// </summary>
        [DispId(5)]
        IORValueAdjustment ORValueAdjustment
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
