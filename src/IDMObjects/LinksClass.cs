/*
 * Wraps a native COM collection of Link objects, with each extern member forwarded by dispatch id.
 * Add, Remove, Move and Clear change the collection, and Find looks up an object's position.
 * GetEnumerator lets managed code walk the collection with foreach.
 */
namespace IDMObjects {
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    
    
    /// <summary>
    ///The class wraps the native COM component
    ///</summary>
    [ComImport()]
    [Guid("C2482D6F-3D01-11D2-991F-00805FCB0CE6")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class LinksClass : ILinks, Links, IEnumerable {
        /// <summary>
        /// Managed code does no bounds check here, so both indices go straight to the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Move([In] int FromIndex, [In] int ToIndex);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Remove([In] int Index);
        
        /// <summary>
        /// The int returned is whatever the component reports for the added link.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int Add([In, MarshalAs(UnmanagedType.Interface)] Link pLink);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern bool GetState([In] idmLinksStateSelector Option);
        
        /// <summary>
        /// pObj is passed as an IUnknown pointer, so any COM object can be searched for. The int
        /// result comes from the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern int Find([In, MarshalAs(UnmanagedType.IUnknown)] object pObj);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Dispatch id -4 is the standard COM id for a collection's new-enumerator member. The
        /// custom marshaler turns the component's IEnumVARIANT into an IEnumerator, which is what
        /// makes foreach over this class work.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
