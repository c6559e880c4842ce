/*
 * Gives managed code the checkout command's COM interface, a restatement of IFnCommand whose calls
 * the runtime forwards to the COM object. The GUID identifies it, and the member order fixes its
 * vtable slots.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// A GUID that differs from the COM interface ID makes the cast from the COM object fail.
    /// </summary>
    [ComImport, Guid("BC8098D5-2D7A-11D2-BB36-006008161DBB"), TypeLibType(0x1040)]
    public interface IFnCheckoutCommand : IFnCommand
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        bool OnSelect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        bool OnDeselect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([MarshalAs(UnmanagedType.Interface), In] Action pParentAction);
        /// <summary>
        /// DispId 13 comes straight after 6, so the IDs are not contiguous and late-bound callers
        /// depend on these exact numbers.
        /// </summary>
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmCommandState State);
    }
}
