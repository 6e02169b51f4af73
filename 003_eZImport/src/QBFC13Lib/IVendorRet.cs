/*
 * Declares a COM-imported interface that exposes a returned QuickBooks vendor record's ListID and
 * EditSequence, each as a read-only property obtained from the COM object by dispatch ID. Warning
 * CS0108 is suppressed so members that share a name with inherited ones compile without the new
 * keyword.
 */
#pragma warning disable 108

namespace QBFC13Lib {
    /// <summary>
    /// C# declaration of a QuickBooks object interface. 
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("DF330683-953C-4813-BAEC-F65DDBBFEB5B")]
    public partial interface IVendorRet : IQBBase {
        
        /// <summary>
        /// The DispId must match the COM type's dispatch number so that late-bound calls reach this
        /// property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        QBFC13Lib.IQBIDType ListID {
            // InternalCall leaves the getter without a managed body, and the runtime forwards the
            // call to the COM object.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(4)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        QBFC13Lib.IQBStringType EditSequence {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(7)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
    }
}

#pragma warning restore 108
