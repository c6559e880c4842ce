/*
 * Wraps a COM collection of Choice objects so managed code can read its Count, index it through
 * the default member and iterate it with foreach.
 */
namespace IDMObjects
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// 0x1050 adds the hidden flag to the dual and dispatchable flags.
    /// </summary>
    [ComImport, Guid("B103B99E-0BDA-11D3-88C9-00104BCAD342"), TypeLibType(0x1050)]
    public interface IFnChoicesDual : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard new-enumerator member, and the custom marshaler turns the
        /// IEnumVARIANT it returns into an IEnumerator.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// Item is the default member (DispId 0); each Choice carries an ID and a Value.
        /// </summary>
        [DispId(0)]
        Choice this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }
}
