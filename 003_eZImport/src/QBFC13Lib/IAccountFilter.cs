/*
 * Declares a COM-imported interface, keyed by its Guid, that extends IQBBase with one read-only
 * IORAccountFilter property.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace QBFC13Lib
{
    [Guid("DF330728-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport]
    public partial interface IAccountFilter : IQBBase
    {
        [DispId(4)]
        IORAccountFilter ORAccountFilter
        {
            // The COM runtime supplies this getter and marshals its result as an interface
            // pointer.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(4)]
            get;
        }
    }
}
