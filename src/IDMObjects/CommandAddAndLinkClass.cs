/*
 * Wraps a creatable COM add-and-link command. Its two execution stages, ExecuteFirst and
 * ExecuteFinal, and its validation each receive the parent Action. Selection, options-dialog,
 * state and template calls round it out, and every member is an extern stub forwarded to the
 * native object.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("517E29D2-2D81-11D2-BB36-006008161DBB"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class CommandAddAndLinkClass : IFnAddAndLinkCommand, CommandAddAndLink
    {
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
        /// hParentWnd is a window handle passed as a 32-bit int and defaults to zero when omitted.
        /// bModal picks whether the options dialog is modal.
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
        /// <summary>
        /// SetTemplate passes a root Document and the bOverride flag through to the native object
        /// unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void SetTemplate([In, MarshalAs(UnmanagedType.Interface)] Document pRootDoc, [In] bool bOverride);
    }
}
