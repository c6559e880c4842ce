/*
 * Declares a managed wrapper for a COM collection class; with ComImport and extern members, the
 * runtime forwards every call to the COM object registered under the GUID, which holds the list.
 */
namespace IDMObjects
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Read-only view of a choice list; enumeration goes through the standard NewEnum DispId -4 and
    /// the enumerator marshaler.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("5CDCCC44-5344-11D0-B200-0020AF398F15"), ComImport]
    public class ChoicesClass : IFnChoicesDual, Choices, IEnumerable
    {
        /// <summary>
        /// In .NET, foreach gets an IEnumerator, while COM callers see it converted to
        /// IEnumVARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        [DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// DispId 0 makes this the default member, so late-bound callers can index without naming
        /// it.
        /// </summary>
        [DispId(0)]
        public virtual extern Choice this[[In, MarshalAs(UnmanagedType.Struct)] object Index]
        {
            // Index is passed as a VARIANT, so the COM side decides which index types it accepts.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        [DispId(1)]
        public virtual extern int Count
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
        }
    }
}
