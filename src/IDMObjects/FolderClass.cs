/*
 * Declares the managed wrapper for a COM folder object. Every member is extern with InternalCall,
 * so no body runs in managed code and the runtime forwards each call to the underlying COM object.
 * The class implements IFnFolderDual and Folder, and ClassInterfaceType.None means it adds no
 * class interface of its own. Each DispId fixes the dispatch identifier used for late-bound calls,
 * so changing one sends those calls to a different member.
 */
namespace IDMObjects
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// The Guid is the CLSID the runtime uses to create the COM object when this class is
	/// instantiated, and FCanCreate marks the coclass as creatable.
	/// </summary>
	[ComImport]
	[Guid("20524325-6607-11CF-A993-0020AFC549EF")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class FolderClass : IFnFolderDual, Folder
	{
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
		/// Name crosses as a BSTR and Class as a VARIANT; because Class is marked Optional, interop
		/// supplies a missing-argument VARIANT when the caller leaves it out.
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
		/// This member is hidden in the type library; ShowPropertiesDialog with DispId 47 is the
		/// visible form and adds a TabSelect argument that defaults to idmTabSelectAll.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(43)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern idmDialogExit _ShowPropertiesDialog();
		/// <summary>
		/// When LaunchOption is omitted, the default idmLaunchExplorerExplore is passed to the COM
		/// side.
		/// </summary>
		[DispId(44)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Launch(idmFolderLaunchOption LaunchOption = idmFolderLaunchOption.idmLaunchExplorerExplore);
		/// <summary>
		/// This member is hidden in the type library; DoCommand with DispId 48 is the visible form
		/// and adds an optional ObjectSet argument passed as a VARIANT.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[DispId(45)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void _DoCommand([In][MarshalAs(UnmanagedType.BStr)] string Verb, [In][MarshalAs(UnmanagedType.BStr)] string PlugInKey = "");
		[DispId(46)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string CreateShortcut([In][MarshalAs(UnmanagedType.BStr)] string Path = "");
		[DispId(47)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern idmDialogExit ShowPropertiesDialog(idmTabSelect TabSelect = idmTabSelect.idmTabSelectAll);
		[DispId(48)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DoCommand(
			[In][MarshalAs(UnmanagedType.BStr)] string Verb,
			[In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string PlugInKey,
			[In][Optional][MarshalAs(UnmanagedType.Struct)] object ObjectSet);
		/// <summary>
		/// This is the put accessor of a property exposed under its raw let_ name, and SpecialName
		/// marks it as an accessor; the value travels as a VARIANT.
		/// </summary>
		[DispId(49)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void let_SelectProperties([In][MarshalAs(UnmanagedType.Struct)] object p0);
		/// <summary>
		/// Every argument before Options is an optional VARIANT, so a caller can supply only the
		/// ones it needs; Options defaults to idmSendNoUI.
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
		/// FolderSpecification is passed as a VARIANT and Option defaults to idmFolderStatusBoth;
		/// the matching subfolders come back as an ObjectSet interface.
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
			// MethodCodeType.Runtime means the runtime supplies this accessor body, and the
			// returned BSTR is converted to a managed string.
			[DispId(1)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			// The assigned string is marshalled to a BSTR, and it shares DispId 1 with the getter
			// so late-bound get and put reach the same property.
			[DispId(1)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In][param: MarshalAs(UnmanagedType.BStr)]
			set;
		}
	}
}
