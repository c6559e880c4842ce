/*
 * Declares a COM collection of GenericCommand objects. It supports adding, inserting at an index,
 * removing by index, clearing and enumeration, and every call goes to the COM object.
 */
namespace IDMObjects
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The interface is dual and dispatchable, and its own DispIds start at 3; the COM object
    /// decides how Insert and Remove interpret their indices.
    /// </summary>
    [ComImport, TypeLibType(0x1040), Guid("E5AB8271-4F29-11D2-87E5-00805FCB9CF8")]
    public interface IFnCommands : IFnGenericObject, IEnumerable
    {
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        int Add([In, MarshalAs(UnmanagedType.Interface)] GenericCommand pCommand);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void Insert([In, MarshalAs(UnmanagedType.Interface)] GenericCommand pCommand, [In] int Index);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        /// <summary>
        /// TypeLibFunc(1) marks the enumerator restricted, and the marshaler adapts IEnumVARIANT to
        /// IEnumerator so foreach works.
        /// </summary>
        [TypeLibFunc(1), DispId(-4), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
