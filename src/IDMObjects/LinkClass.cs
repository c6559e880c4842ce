/*
 * Wraps a native COM link object; the runtime forwards each extern member to the component by
 * dispatch id. GetState and Refresh query and reload the link's state, GetExtendedProperty and
 * ShowPropertiesDialog act on it, and Clone returns another Link interface wrapper.
 */
namespace IDMObjects {
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    
    
    /// <summary>
    ///The class wraps the native COM component
    ///</summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("33A2FCC4-0D4A-11D2-87D0-00805FCB9CF8")]
    public class LinkClass : IFnLink, Link {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern bool GetState([In] idmLinkStateSelector StateSelector);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern void Refresh();
        
        /// <summary>
        /// Hidden from type-library browsers. propID travels as a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);
        
        /// <summary>
        /// TabSelect defaults to idmTabSelectAll through DefaultParameterValue. displayMask is an
        /// optional VARIANT that may be left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern idmDialogExit ShowPropertiesDialog([Optional, DefaultParameterValue(idmTabSelect.idmTabSelectAll)] idmTabSelect TabSelect, [In, Optional, MarshalAs(UnmanagedType.Struct)] object displayMask);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Link Clone();
    }
}
