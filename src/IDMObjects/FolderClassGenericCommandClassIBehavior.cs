namespace IDMObjects
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// COM coclass wrapper for a folder. The Guid must match the CLSID registered for the folder
	/// object, and FCanCreate lets "new FolderClass()" create the COM object. With
	/// ClassInterfaceType.None, callers reach these members through IFnFolderDual or Folder.
	/// </summary>
	[ComImport]
	[Guid("20524325-6607-11CF-A993-0020AFC549EF")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class FolderClass : IFnFolderDual, Folder
	{
		/// <summary>
		/// Each extern has no managed body, and the runtime forwards the call to the COM object.
		/// The DispId values must match the type library, or late-bound calls reach the wrong
		/// member.
		/// </summary>
		[DispId(30)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ObjectSet GetContents([In] idmFolderContent ContentType);
		[DispId(31)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState([In] idmFolderState Option);
		[DispId(32)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Copy([In][MarshalAs(UnmanagedType.IDispatch)] object ToObject);
		[DispId(33)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Move([In][MarshalAs(UnmanagedType.IDispatch)] object ToObject);
		[DispId(35)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Delete();
		[DispId(36)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void File([In][MarshalAs(UnmanagedType.IDispatch)] object ObjectToFile);
		/// <summary>
		/// Class is marshalled as a VARIANT. When it is omitted, the interop layer passes a
		/// missing-parameter VARIANT rather than null, so the object chooses the class itself.
		/// </summary>
		[DispId(37)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Folder CreateSubFolder([In][MarshalAs(UnmanagedType.BStr)] string Name, [Optional][MarshalAs(UnmanagedType.Struct)] object Class);
		[DispId(38)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Unfile([In][MarshalAs(UnmanagedType.IDispatch)] object ObjectToUnfile);
		[DispId(39)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Refresh([In] idmFolderRefreshOption Option);
		[DispId(40)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Property GetExtendedProperty([In][MarshalAs(UnmanagedType.Struct)] object propID);
		[DispId(41)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save();
		[DispId(42)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveNew([Optional][MarshalAs(UnmanagedType.Struct)] object Options);
		/// <summary>
		/// This member is hidden from type browsers. It is the argument-less form of
		/// ShowPropertiesDialog, which takes a tab selection at DispId 47.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(43)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern idmDialogExit _ShowPropertiesDialog();
		/// <summary>
		/// When called with no argument, the folder launches with idmLaunchExplorerExplore.
		/// </summary>
		[DispId(44)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Launch(idmFolderLaunchOption LaunchOption = idmFolderLaunchOption.idmLaunchExplorerExplore);
		/// <summary>
		/// This is the hidden two-argument form of DoCommand. Its PlugInKey default is an empty
		/// BStr, not a missing VARIANT.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(45)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void _DoCommand([In][MarshalAs(UnmanagedType.BStr)] string Verb, [In][MarshalAs(UnmanagedType.BStr)] string PlugInKey = "");
		/// <summary>
		/// An empty Path is the default. The shortcut location that results is returned as a BStr.
		/// </summary>
		[DispId(46)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string CreateShortcut([In][MarshalAs(UnmanagedType.BStr)] string Path = "");
		[DispId(47)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern idmDialogExit ShowPropertiesDialog(idmTabSelect TabSelect = idmTabSelect.idmTabSelectAll);
		/// <summary>
		/// ObjectSet is a VARIANT, so it can carry any object set. If it is left out, a
		/// missing-parameter VARIANT is sent.
		/// </summary>
		[DispId(48)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DoCommand(
			[In][MarshalAs(UnmanagedType.BStr)] string Verb,
			[In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string PlugInKey,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object ObjectSet);
		/// <summary>
		/// SpecialName and the let_ prefix mark this as the by-value property setter for
		/// SelectProperties. No getter is declared, so the property is write-only through this
		/// wrapper.
		/// </summary>
		[DispId(49)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void let_SelectProperties([In][MarshalAs(UnmanagedType.Struct)] object p0);
		/// <summary>
		/// Every Send argument is an optional VARIANT, and the object treats any omitted one as not
		/// supplied. Options defaults to idmSendNoUI, so a call with no arguments shows no dialog.
		/// </summary>
		[DispId(50)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Send(
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object Username,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object Password,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object To,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object CC,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object BlindCC,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object Subject,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object Body,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object PageRange,
			idmSendOptions Options = idmSendOptions.idmSendNoUI);
		/// <summary>
		/// Option defaults to idmFolderStatusBoth when the caller passes only a specification.
		/// </summary>
		[DispId(51)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ObjectSet FilterSubFolders([In][MarshalAs(UnmanagedType.Struct)] object FolderSpecification, [In] idmFolderStatus Option = idmFolderStatus.idmFolderStatusBoth);
		/// <summary>
		/// The folder name, read and written as a BSTR.
		/// </summary>
		[DispId(1)]
		public virtual extern string Name
		{
			[DispId(1)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[DispId(1)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In][param: MarshalAs(UnmanagedType.BStr)]
			set;
		}
	}

	/// <summary>
	/// COM coclass wrapper for a generic command. The Guid must match the registered CLSID.
	/// </summary>
	[ComImport]
	[Guid("F0EDE3D2-00E2-11D3-84AF-00105AE788C5")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class GenericCommandClass : IFnCommand, GenericCommand
	{
		/// <summary>
		/// ExecuteFirst and ExecuteFinal return the raw int from the object. Nothing in this
		/// wrapper interprets the value or turns it into an exception.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
		[DispId(2)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
		[DispId(3)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool OnSelect();
		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool OnDeselect();
		/// <summary>
		/// hParentWnd is a window handle passed as a 32-bit int. The default of 0 passes no parent
		/// window.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
		/// <summary>
		/// Problems are reported through the returned ProblemDescription, not through an exception.
		/// </summary>
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ProblemDescription Validate([In][MarshalAs(UnmanagedType.Interface)] Action pParentAction);
		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState([In] idmCommandState State);
	}

	/// <summary>
	/// Dual interface that a behavior exposes. Its methods can be reached through the vtable or
	/// through IDispatch, so both the member order and the DispIds must stay aligned with the type
	/// library.
	/// </summary>
	[ComImport]
	[Guid("20EE784E-4421-11D2-87E3-00805FCB9CF8")]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface IBehavior : IFnGenericObject
	{
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Action CreateRootAction([In][MarshalAs(UnmanagedType.Interface)] IFnOperationData pData);
		/// <summary>
		/// This receives the root, parent and target actions separately, together with the links,
		/// the operation data and the parent behavior.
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
		/// Change notifications sit in the DispId range 100 to 114. Inserting or reordering members
		/// here shifts the vtable slots for every caller that binds early.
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
		/// AtPosition is a 16-bit short, so positions must fit in the Int16 range.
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
		/// <summary>
		/// This is called when the action tree is torn down. No later callback for the tree is
		/// expected.
		/// </summary>
		[DispId(112)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnActionTreeDestruction([In][MarshalAs(UnmanagedType.Interface)] Action pAction);
		[DispId(113)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnTargetVersionChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In][MarshalAs(UnmanagedType.Struct)] object varVersion);
		/// <summary>
		/// bBecomingRootAction is true when the action becomes the root and false when it stops
		/// being one.
		/// </summary>
		[DispId(114)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void OnRootActionStatusChange(
			[In][MarshalAs(UnmanagedType.Interface)] Action pAction,
			[In] bool bBecomingRootAction);
		/// <summary>
		/// This returns void. Any problem with the link is written into the ProblemDescription
		/// passed in, not returned.
		/// </summary>
		[DispId(118)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void IsValidLink(
			[In][MarshalAs(UnmanagedType.Interface)] Link Link,
			[In][MarshalAs(UnmanagedType.Interface)] ProblemDescription ProblemDescription);
		/// <summary>
		/// CommandName is compared as a BStr that the behavior receives. The result tells the
		/// caller whether this behavior handles that command.
		/// </summary>
		[DispId(119)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool Supports([In][MarshalAs(UnmanagedType.BStr)] string CommandName);
	}
}
