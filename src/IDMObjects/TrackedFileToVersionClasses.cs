/*
 * Declares COM classes whose methods run in a registered COM server: each [ComImport] class binds
 * a class ID, and `new` on it creates that COM object rather than managed code. Every extern
 * method carries InternalCall and a DispId, so the runtime forwards calls through the listed
 * interfaces and marshals each argument as its attribute states. No state lives on the managed
 * side.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security.Permissions;

namespace IDMObjects
{
	/// <summary>
	/// ClassInterfaceType.None means callers reach the object only through the implemented
	/// interfaces, not through a generated class interface.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("D92B9006-64F6-11D1-9099-0000C0C5005A")]
	public class TrackedFileClass : IFnTrackedFile, TrackedFile
	{
		/// <summary>
		/// The Option value goes to the COM method unchanged, and the result comes back as a
		/// Document interface pointer.
		/// </summary>
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Document GetObject([In] idmTrackedFileGetOptions Option);
	}

	[ComImport]
	[Guid("D92B9008-64F6-11D1-9099-0000C0C5005A")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class TrackedFilesClass : IFnTrackedFiles, TrackedFiles
	{
		/// <summary>
		/// ID is marshaled as a VARIANT, so the COM side decides which key types it accepts and how
		/// a missing key is reported.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern TrackedFile Item([MarshalAs(UnmanagedType.Struct)] [In] object ID);

		/// <summary>
		/// Document must be an object the marshaler can pass as an IDispatch pointer; Action is
		/// sent as the enum's integer value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern void Add([MarshalAs(UnmanagedType.IDispatch)] [In] object Document, [In] idmTrackedFileStatus Action);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Remove([MarshalAs(UnmanagedType.Struct)] [In] object ID);

		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();

		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Refresh();
	}

	/// <summary>
	/// FHidden hides this type in type library browsers but leaves it creatable.
	/// </summary>
	[Guid("BD3189A5-2694-11D0-B200-0020AF398F15")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class TypeDescriptionClass : IFnTypeDescriptionDual, TypeDescription
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(13)]
		public virtual extern bool IsSupported([In] short iKind);
	}

	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	[Guid("BEA1FCCF-D928-11D0-89B5-00C04FD0D3E0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class VersionClass : IFnVersionableDual, Version
	{
		/// <summary>
		/// Directory and FileName default to empty strings, and Options may be omitted; the COM
		/// side interprets these values.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		public virtual extern void Checkin([In] [MarshalAs(UnmanagedType.BStr)] [Optional] [DefaultParameterValue("")] string Directory, [In] [MarshalAs(UnmanagedType.BStr)] [Optional] [DefaultParameterValue("")] string FileName, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object Options);

		/// <summary>
		/// The path chosen by the COM side comes back through the out BSTR CheckoutPath.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern void Checkout([Out] [MarshalAs(UnmanagedType.BStr)] out string CheckoutPath, [In] [MarshalAs(UnmanagedType.BStr)] [Optional] [DefaultParameterValue("")] string Directory, [In] [MarshalAs(UnmanagedType.BStr)] [Optional] [DefaultParameterValue("")] string FileName, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object Options);

		[DispId(4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Copy([MarshalAs(UnmanagedType.BStr)] [Out] out string CopyPath, [MarshalAs(UnmanagedType.BStr)] [Optional] [DefaultParameterValue("")] [In] string Directory, [MarshalAs(UnmanagedType.BStr)] [In] [Optional] [DefaultParameterValue("")] string FileName, [In] [MarshalAs(UnmanagedType.Struct)] [Optional] object Options);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		public virtual extern void CancelCheckout([In] [Optional] [MarshalAs(UnmanagedType.Struct)] object Options);

		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void CheckoutNoCopy();

		/// <summary>
		/// Without an argument, idmIndexContent is sent.
		/// </summary>
		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IndexContent([In] idmIndex Options = idmIndex.idmIndexContent);

		/// <summary>
		/// Without an argument, idmArchiveDispose is sent.
		/// </summary>
		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Archive([In] idmArchive Options = idmArchive.idmArchiveDispose);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(14)]
		public virtual extern void MakePermanent([In] idmPermanent Options = idmPermanent.idmMakePermanent);

		/// <summary>
		/// DispName defaults to an empty string.
		/// </summary>
		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ArchiveEx([In] [MarshalAs(UnmanagedType.BStr)] string DispName = "");
	}
}
