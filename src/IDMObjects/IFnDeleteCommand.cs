/*
 * Declares the managed view of a COM delete-command interface. Its members have the same
 * signatures and DispIds as the copy command's but a different interface ID, so both are driven
 * the same way through COM interop.
 */
namespace IDMObjects {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// If the COM object does not support this Guid, casting a reference to IFnDeleteCommand fails
    /// with an InvalidCastException.
    /// </summary>
    [ComImport()]
    [Guid("85E80221-6FA9-11D3-9D70-00105AE788E7")]
    [TypeLibType(((short)(4160)))]
    public interface IFnDeleteCommand : IFnCommand {
        
        /// <summary>
        /// The IFnCommand members are declared again here because COM interop builds this
        /// interface's vtable only from its own declarations, in order. Moving or removing one
        /// shifts the slots of every member after it.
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
        
        [DispId(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShowOptionsDialog([In()] bool bModal, [In()] [Optional()] [DefaultParameterValue(0)] int hParentWnd);
        
        /// <summary>
        /// The parent action goes in only, as an interface pointer, and the result comes back as a
        /// ProblemDescription interface pointer.
        /// </summary>
        [DispId(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ProblemDescription Validate([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [In()] Action pParentAction);
        
        /// <summary>
        /// A bool result marshals as VARIANT_BOOL by default, so any nonzero value from COM reads
        /// as true.
        /// </summary>
        [DispId(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetState([In()] idmCommandState State);
    }
}
