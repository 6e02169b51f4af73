/*
 * Declares COM interfaces, bound by their Guid attributes, for reading bill lists, building check
 * and credit card charge and credit queries, and reading back the transaction ID and edit sequence
 * of each result. Each interface extends IQBBase; calls go to the underlying COM object through
 * the DispId on each member, and MarshalAs Interface wraps returned pointers as the declared
 * interface types.
 */
namespace QBFC13Lib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;


    /// <summary>
    /// COM interop type: the GUID must match the library's interface, and only members
    /// declared here can be called, so add any other member with its exact DispId.
    /// </summary>
    [Guid("DF331095-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport()]
    public partial interface IBillRetList : IQBBase
    {
        /// <summary>
        /// Returns the list entry at index, wrapped as an IBillRet.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(4)]
        IBillRet GetAt(int index);
    }

    [Guid("DF330280-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport()]
    public partial interface ICheckQuery : IQBBase
    {
        /// <summary>
        /// The property and its getter both carry DispId 7; they must agree so that both resolve to
        /// the same COM member.
        /// </summary>
        [DispId(7)]
        IORTxnQuery ORTxnQuery
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(7)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }


    }

    [Guid("DF330686-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport()]
    public partial interface ICheckRet : IQBBase
    {
        /// <summary>
        /// DispIds are scoped to one interface, so TxnID sharing DispId 4 with the credit card
        /// result interfaces is not a shared member.
        /// </summary>
        [DispId(4)]
        IQBIDType TxnID
        {
            [DispId(4)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Returns an IQBStringType wrapper, not a string; the text is read through that interface.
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

    [Guid("DF330281-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport()]
    public partial interface ICreditCardChargeQuery : IQBBase
    {
        /// <summary>
        /// Same member at the same DispId as in ICheckQuery, declared separately because each
        /// interface has its own Guid.
        /// </summary>
        [DispId(7)]
        IORTxnQuery ORTxnQuery
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(7)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

    }

    /// <summary>
    /// Members of a COM interface are matched by DispId, so attribute order within an
    /// accessor does not matter.
    /// </summary>
    [Guid("DF330976-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport()]
    public partial interface ICreditCardChargeRet : IQBBase
    {
        /// <summary>
        /// Mirrors ICheckRet's TxnID at DispId 4, under this interface's own Guid.
        /// </summary>
        [DispId(4)]
        IQBIDType TxnID
        {
            [DispId(4)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// The returned wrapper comes from the COM object, not from managed code.
        /// </summary>
        [DispId(7)]
        IQBStringType EditSequence
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(7)]
            get;
        }


    }

    [Guid("DF330282-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport()]
    public partial interface ICreditCardCreditQuery : IQBBase
    {
        /// <summary>
        /// Query member at DispId 7, like the other query interfaces.
        /// </summary>
        [DispId(7)]
        IORTxnQuery ORTxnQuery
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(7)]
            get;
        }
    }

    [Guid("DF330697-953C-4813-BAEC-F65DDBBFEB5B")]
    [ComImport()]
    public partial interface ICreditCardCreditRet : IQBBase
    {
        /// <summary>
        /// Transaction ID of the credit card credit, wrapped as IQBIDType.
        /// </summary>
        [DispId(4)]
        IQBIDType TxnID
        {
            [DispId(4)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The edit sequence at DispId 7 sits alongside TxnID, as in the other result interfaces.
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
