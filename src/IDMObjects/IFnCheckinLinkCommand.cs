/*
 * Declares a COM command interface with the same members, DispIds and order as IFnCommand; each
 * call is forwarded by the runtime to the COM object, so nothing here runs managed code.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Flags 0x1040 mean dual and dispatchable, so calls bind by vtable slot while DispIds serve
    /// late-bound callers.
    /// </summary>
    [ComImport, TypeLibType(0x1040), Guid("8C12C092-727D-11D2-8792-0060081EC764")]
    public interface IFnCheckinLinkCommand : IFnCommand
    {
        /// <summary>
        /// Slots are taken in declaration order, so moving or inserting a member shifts every later
        /// call onto the wrong method.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnSelect();
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnDeselect();
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([MarshalAs(UnmanagedType.Interface), In] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        bool GetState([In] idmCommandState State);
    }
}
