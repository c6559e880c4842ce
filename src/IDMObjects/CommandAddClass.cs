/*
 * Wraps a creatable COM add command that has the same two-stage execute, selection,
 * options-dialog, validation and state members as CommandAddAndLinkClass, minus SetTemplate.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("517E29D1-2D81-11D2-BB36-006008161DBB"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CommandAddClass : IFnAddCommand, CommandAdd
    {
        /// <summary>
        /// ExecuteFirst and ExecuteFinal both receive the parent Action as an interface pointer and
        /// hand back the native int result unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        /// <summary>
        /// bModal decides whether the options dialog is modal, and hParentWnd, a window handle held
        /// in a 32-bit int, defaults to zero.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(6)]
        public virtual extern ProblemDescription Validate([In, MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In] idmCommandState State);
    }
}
