/*
 * Wraps a creatable COM behavior object that builds action trees. CreateRootAction turns operation
 * data into a root Action, and AddSubActions grows the tree beneath a parent. The long run of On
 * methods each take the Action concerned plus the new or old value of what changed, whether a
 * property, target, command, sub-action, path, version, root status or execution phase.
 * ValidateAction, IsValidLink and Supports answer checks for the native side, and every member is
 * an extern stub forwarded to the native object.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("20EE784F-4421-11D2-87E3-00805FCB9CF8"), ComImport]
    public class BehaviorClass : IBehavior, Behavior
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Action CreateRootAction([In, MarshalAs(UnmanagedType.Interface)] IFnOperationData pData);
        /// <summary>
        /// AddSubActions receives the root action, the parent action and the pToAction target as
        /// separate interface pointers. The Links set, the operation data and the parent Behavior
        /// come alongside them, so the whole context travels in one call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void AddSubActions([In, MarshalAs(UnmanagedType.Interface)] Action pRootAction, [In, MarshalAs(UnmanagedType.Interface)] Action pParentAction, [In, MarshalAs(UnmanagedType.Interface)] Action pToAction, [In, MarshalAs(UnmanagedType.Interface)] Links pLinks, [In, MarshalAs(UnmanagedType.Interface)] IFnOperationData Data, [In, MarshalAs(UnmanagedType.Interface)] Behavior pParentBehavior);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x3e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription ValidateAction([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        /// <summary>
        /// PropIdent and NewValue travel as VARIANTs, so any identifier or value type the native
        /// side understands can be passed. LinkChildDoc and the ActionPropId enum accompany them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x64)]
        public virtual extern void OnTargetObjectPropChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In, MarshalAs(UnmanagedType.Struct)] object PropIdent, [In] bool LinkChildDoc, [In, MarshalAs(UnmanagedType.Struct)] object NewValue, [In] idmActionPropIdEnum ActionPropId);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x65)]
        public virtual extern void OnTargetObjectChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In, MarshalAs(UnmanagedType.Struct)] object NewTarget);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x66)]
        public virtual extern void OnSelectedCommandChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In, MarshalAs(UnmanagedType.Interface)] GenericCommand NewCommand);
        /// <summary>
        /// The position arguments of the sub-action and command added or removed callbacks are
        /// 16-bit shorts. Positions above 32767 therefore cannot be expressed through these
        /// signatures.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x67)]
        public virtual extern void OnSubActionAddedChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In] short AtPosition, [In, MarshalAs(UnmanagedType.Interface)] Action NewAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x68)]
        public virtual extern void OnSubActionRemovedChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In] short AtPosition, [In, MarshalAs(UnmanagedType.Interface)] Action OldAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x69)]
        public virtual extern void OnCommandAddedChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In] short AtPosition, [In, MarshalAs(UnmanagedType.Interface)] GenericCommand NewCommand);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6a)]
        public virtual extern void OnCommandRemovedChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In] short AtPosition, [In, MarshalAs(UnmanagedType.Interface)] GenericCommand OldCommand);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6b)]
        public virtual extern void OnFilePathChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In, MarshalAs(UnmanagedType.BStr)] string NewPath);
        /// <summary>
        /// The execution hooks come in Before and After pairs for the First and Final stages, and
        /// each takes only the Action concerned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6c)]
        public virtual extern void OnBeforeExecuteFirst([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6d)]
        public virtual extern void OnAfterExecuteFirst([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(110)]
        public virtual extern void OnBeforeExecuteFinal([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6f)]
        public virtual extern void OnAfterExecuteFinal([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x70)]
        public virtual extern void OnActionTreeDestruction([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        /// <summary>
        /// varVersion is a VARIANT, so the version value is not tied to one managed type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x71)]
        public virtual extern void OnTargetVersionChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In, MarshalAs(UnmanagedType.Struct)] object varVersion);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x72)]
        public virtual extern void OnRootActionStatusChange([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In] bool bBecomingRootAction);
        /// <summary>
        /// IsValidLink returns nothing and its ProblemDescription is passed in. Any finding can
        /// only reach the caller through that object or through a COM failure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x76)]
        public virtual extern void IsValidLink([In, MarshalAs(UnmanagedType.Interface)] Link Link, [In, MarshalAs(UnmanagedType.Interface)] ProblemDescription ProblemDescription);
        /// <summary>
        /// Supports hands the command name over as a BSTR and returns the native object's yes or no
        /// answer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x77)]
        public virtual extern bool Supports([In, MarshalAs(UnmanagedType.BStr)] string CommandName);
    }
}
