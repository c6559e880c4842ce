/*
 * Declares a creatable COM class for a stored search whose extern methods are forwarded by
 * dispatch identifier to the registered COM object. Most options are flag enums with defaults
 * applied at the call site, and many string arguments default to an empty BSTR. Two methods
 * prefixed with an underscore are hidden in the type library and sit next to visible members of
 * almost the same name; the visible DoCommand also accepts an ObjectSet argument that _DoCommand
 * lacks.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[DefaultMember("Name")]
	[Guid("58F48A90-2477-11D1-A8DE-00A024351D26")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class StoredSearchClass : ICoFnStoredSearch, StoredSearch
	{
		/// <summary>
		/// The default ORs two flags, so a bare Save() passes both criterion and properties
		/// options; an explicit argument replaces both flags rather than adding to them.
		/// </summary>
		[DispId(50)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, Optional, DefaultParameterValue(idmStoredSearchSaveOptions.idmStoredSearchSaveCriterion | idmStoredSearchSaveOptions.idmStoredSearchSaveProperties)] idmStoredSearchSaveOptions SaveOptions, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string NewDisplayerTypeLibName);
		
		[DispId(51)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveNew([In, Optional, DefaultParameterValue(idmStoredSearchSaveNewOptions.idmStoredSearchSaveNewNoUI)] idmStoredSearchSaveNewOptions SaveOptions, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string NewDisplayerTypeLibName);
		
		[DispId(52)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Launch([In, Optional, DefaultParameterValue(idmStoredSearchLaunchOptions.idmStoredSearchLaunchDefaults)] idmStoredSearchLaunchOptions launchOptions);
		
		/// <summary>
		/// FHidden only hides this member from type-library browsers; it stays callable, by name or
		/// by dispatch identifier 53.
		/// </summary>
		[DispId(53)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern idmDialogExit _ShowPropertiesDialog();
		
		[DispId(54)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Delete();
		
		[DispId(57)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object varPropID);
		
		[DispId(58)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState([In] idmStoredSearchStateSelector StateSelector);

		/// <summary>
		/// As with Save, omitting the argument passes the combined criterion and properties flags.
		/// </summary>
		[DispId(59)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Refresh([In, Optional, DefaultParameterValue(idmStoredSearchRefreshOptions.idmStoredSearchRefreshCriterion | idmStoredSearchRefreshOptions.idmStoredSearchRefreshProperties)] idmStoredSearchRefreshOptions refreshSelector);
		
		/// <summary>
		/// Hidden variant of DoCommand with dispatch identifier 60; it takes a Verb and an optional
		/// plug-in key but no object set.
		/// </summary>
		[DispId(60)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void _DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string PlugInKey);
		
		[DispId(61)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string CreateShortcut([In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Path);
		
		[DispId(66)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Struct)] object varName);
		
		[DispId(68)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern idmDialogExit ShowPropertiesDialog([Optional, DefaultParameterValue(idmTabSelect.idmTabSelectAll)] idmTabSelect TabSelect);
		
		/// <summary>
		/// ObjectSet is an optional VARIANT; when it is omitted, Type.Missing is sent, so COM sees
		/// the object set as not supplied.
		/// </summary>
		[DispId(69)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string PlugInKey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ObjectSet);
		
		/// <summary>
		/// Every argument before Options is an optional VARIANT that becomes Type.Missing when
		/// omitted, and Options defaults to idmSendNoUI; named arguments let callers set only the
		/// fields they need.
		/// </summary>
		[DispId(70)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Send([In, Optional, MarshalAs(UnmanagedType.Struct)] object Username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object To, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CC, [In, Optional, MarshalAs(UnmanagedType.Struct)] object BlindCC, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Subject, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Body, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PageRange, [Optional, DefaultParameterValue(idmSendOptions.idmSendNoUI)] idmSendOptions Options);
	}
}
