/*
 * Defines the base command contract of the COM library: two execution calls that take a parent
 * Action, selection callbacks, an options dialog, validation that returns a ProblemDescription,
 * and a state query. Every member is forwarded to the COM object.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("BC8098D0-2D7A-11D2-BB36-006008161DBB"), TypeLibType(0x1040)]
    public interface IFnCommand : IFnGenericObject
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnSelect();
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnDeselect();
        /// <summary>
        /// hParentWnd is the owner window handle passed as an int, and it defaults to 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)][return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([MarshalAs(UnmanagedType.Interface), In] Action pParentAction);
        /// <summary>
        /// DispId 13 follows 6 with a gap, so do not renumber it; late-bound callers dispatch by
        /// this exact ID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        bool GetState([In] idmCommandState State);
    }
}
