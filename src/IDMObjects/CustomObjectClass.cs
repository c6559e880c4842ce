/*
 * Makes a COM custom object usable from .NET: each method has no managed body and is routed by the
 * runtime to the COM object under the dispatch id it carries. Save, Delete, Refresh and the state
 * and property queries all act on that one COM instance.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
    [ComImport]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    [Guid("3FA97E7E-4681-11D1-B27B-00805FCB2CFD")]
    public class CustomObjectClass : IFnCustomObject, CustomObject
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Delete();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Property GetExtendedProperty([MarshalAs(UnmanagedType.Struct)] object varPropID);

        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh(idmCustomObjectRefreshOptions Options);

        /// <summary>
        /// Tests the single state value passed in and returns the answer as a bool.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GetState(idmCustomObjectState State);
    }
}
