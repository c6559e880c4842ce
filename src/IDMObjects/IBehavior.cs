/*
 * Declares a dual COM interface for a behavior working on a tree of Action objects.
 * CreateRootAction builds a root from operation data, and AddSubActions attaches children using
 * the root, parent and target actions. The many On methods each receive the affected Action along
 * with the changed value or position. FDual means callers can use either the vtable or IDispatch
 * with the DispIds, and the interface extends IFnGenericObject.
 */
namespace IDMObjects
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[ComImport]
	[Guid("20EE784E-4421-11D2-87E3-00805FCB9CF8")]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface IBehavior : IFnGenericObject
	{
		/// <summary>
		/// For a ComImport interface, declaration order sets each method's vtable slot, so
		/// early-bound calls rely on this order; inserting or moving a member shifts every later
		/// slot.
		/// </summary>
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Action CreateRootAction([In][MarshalAs(UnmanagedType.Interface)] IFnOperationData pData);
		/// <summary>
		/// The three Action arguments let one call see the root of the tree, the parent and
		/// pToAction together, alongside the Links, the operation data and the parent behavior.
		/// </summary>
		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AddSubActions(
			[In][MarshalAs(UnmanagedType.Interface)] Action pRootAction,
			[In][MarshalAs(UnmanagedType.Interface)] Action pParentAction,
			[In][MarshalAs(UnmanagedType.Interface)] Action pToAction,
			[In][MarshalAs(UnmanagedType.Interface)] Links pLinks,
			[In][MarshalAs(UnmanagedType.Interface)] IFnOperationData Data,
			[In][MarshalAs(UnmanagedType.Interface)] Behavior pParentBehavior);
		[DispId(62)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ProblemDescription ValidateAction([In][MarshalAs(UnmanagedType.Interface)] Action pAction);
		/// <summary>
		/// The property arrives twice, once as a VARIANT identifier and once as an
		/// idmActionPropIdEnum, and LinkChildDoc and the new value are passed alongside it.
		/// </summary>
		[DispId(100)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnTargetObjectPropChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In][MarshalAs(UnmanagedType.Struct)] object PropIdent,
			[In] bool LinkChildDoc,
			[In][MarshalAs(UnmanagedType.Struct)] object NewValue,
			[In] idmActionPropIdEnum ActionPropId);
		[DispId(101)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnTargetObjectChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In][MarshalAs(UnmanagedType.Struct)] object NewTarget);
		[DispId(102)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnSelectedCommandChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In][MarshalAs(UnmanagedType.Interface)] GenericCommand NewCommand);
		/// <summary>
		/// AtPosition is a 16-bit short, so positions reported to the added and removed callbacks
		/// cannot exceed 32767.
		/// </summary>
		[DispId(103)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnSubActionAddedChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In] short AtPosition,
			[In][MarshalAs(UnmanagedType.Interface)] Action NewAction);
		[DispId(104)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnSubActionRemovedChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In] short AtPosition,
			[In][MarshalAs(UnmanagedType.Interface)] Action OldAction);
		[DispId(105)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnCommandAddedChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In] short AtPosition,
			[In][MarshalAs(UnmanagedType.Interface)] GenericCommand NewCommand);
		[DispId(106)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnCommandRemovedChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In] short AtPosition,
			[In][MarshalAs(UnmanagedType.Interface)] GenericCommand OldCommand);
		[DispId(107)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnFilePathChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In][MarshalAs(UnmanagedType.BStr)] string NewPath);
		/// <summary>
		/// The four execute hooks form Before and After pairs for the first and final execution
		/// stages, and each receives only the Action concerned.
		/// </summary>
		[DispId(108)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnBeforeExecuteFirst([In][MarshalAs(UnmanagedType.Interface)] Action pAction);
		[DispId(109)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnAfterExecuteFirst([In][MarshalAs(UnmanagedType.Interface)] Action pAction);
		[DispId(110)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnBeforeExecuteFinal([In][MarshalAs(UnmanagedType.Interface)] Action pAction);
		[DispId(111)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnAfterExecuteFinal([In][MarshalAs(UnmanagedType.Interface)] Action pAction);
		[DispId(112)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnActionTreeDestruction([In][MarshalAs(UnmanagedType.Interface)] Action pAction);
		[DispId(113)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnTargetVersionChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In][MarshalAs(UnmanagedType.Struct)] object varVersion);
		/// <summary>
		/// bBecomingRootAction says whether the action is gaining or losing root status, so this
		/// one callback covers both directions.
		/// </summary>
		[DispId(114)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnRootActionStatusChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In] bool bBecomingRootAction);
		/// <summary>
		/// IsValidLink returns void, so any finding can come back only through the
		/// ProblemDescription the caller supplies, whereas ValidateAction returns one of its own.
		/// </summary>
		[DispId(118)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void IsValidLink(
			[In][MarshalAs(UnmanagedType.Interface)] Link Link,
			[In][MarshalAs(UnmanagedType.Interface)] ProblemDescription ProblemDescription);
		[DispId(119)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Supports([In][MarshalAs(UnmanagedType.BStr)] string CommandName);
	}
}
