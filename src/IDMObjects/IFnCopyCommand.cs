/*
 * Declares the managed view of a COM copy-command interface, so callers can run, select, validate
 * and query a command object through the runtime's COM interop. No method here has a managed body,
 * so every call goes to the COM object.
 */
namespace IDMObjects {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The runtime asks the object for this Guid when a reference is cast to the interface. The
    /// value 4160 combines the TypeLibTypeFlags FDual and FDispatchable, so the members can be
    /// reached through the vtable or through IDispatch by DispId.
    /// </summary>
    [ComImport()]
    [Guid("4B042401-78C2-11D2-879A-0060081EC764")]
    [TypeLibType(((short)(4160)))]
    public interface IFnCopyCommand : IFnCommand {
        
        /// <summary>
        /// PreserveSig is not set, so a failing HRESULT is thrown as an exception, and the int
        /// returned is the retval out-value rather than a status code.
        /// </summary>
        [DispId(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ExecuteFirst([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int ExecuteFinal([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool OnSelect();
        
        [DispId(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool OnDeselect();
        
        /// <summary>
        /// When hParentWnd is omitted, 0 is passed as the parent window handle.
        /// </summary>
        [DispId(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowOptionsDialog([In()] bool bModal, [In()] [Optional()] [DefaultParameterValue(0)] int hParentWnd);
        
        [DispId(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ProblemDescription Validate([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [In()] Action pParentAction);
        
        [DispId(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetState([In()] idmCommandState State);
    }
}
