/*
 * Declares the creatable COM wrapper for a generic command. Its extern InternalCall members
 * forward each call, through IFnCommand and GenericCommand, to the COM object identified by the
 * Guid.
 */
namespace IDMObjects
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[ComImport]
	[Guid("F0EDE3D2-00E2-11D3-84AF-00105AE788C5")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class GenericCommandClass : IFnCommand, GenericCommand
	{
		/// <summary>
		/// ExecuteFirst and ExecuteFinal both receive the parent Action and return a 32-bit int
		/// from the COM side.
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
		/// hParentWnd is a 32-bit int, and 0 is passed when the caller omits it.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ProblemDescription Validate([In][MarshalAs(UnmanagedType.Interface)] Action pParentAction);
		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState([In] idmCommandState State);
	}
}
