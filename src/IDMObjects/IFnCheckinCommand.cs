/*
 * Exposes a check-in command of a COM library to managed code, and the runtime forwards every call
 * to the COM object. Its members repeat IFnCommand's with the same DispIds and in the same order,
 * because the vtable follows the order of declaration.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID must equal the COM interface ID for a cast from the COM object to succeed; 0x1040
    /// marks the interface dual and dispatchable.
    /// </summary>
    [ComImport, Guid("E68109E1-6E96-11D2-878C-0060081EC764"), TypeLibType(0x1040)]
    public interface IFnCheckinCommand : IFnCommand
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        bool OnSelect();
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnDeselect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)][return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([MarshalAs(UnmanagedType.Interface), In] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        bool GetState([In] idmCommandState State);
    }
}
