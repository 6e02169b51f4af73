/*
 * Exposes one nested COM object, reached by dispatch id 4. Its getter is carried out by COM
 * interop rather than managed code.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [ComImport]
    [Guid("DF330730-953C-4813-BAEC-F65DDBBFEB5B")]
    public interface ITimeTrackingEntityFilter : IQBBase
    {
        /// <summary>
        /// The result is returned as an interface wrapper over the COM object.
        /// </summary>
        [DispId(4)]
        IORTimeTrackingEntityFilter ORTimeTrackingEntityFilter
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
