/*
 * Declares a creatable COM class for a queue workspace whose extern methods are forwarded to the
 * registered COM object; strings cross as BSTRs and returned objects as COM interfaces wrapped by
 * the runtime.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[DefaultMember("Name")]
	[Guid("11A61751-C765-11D1-9802-00A0244D4F86")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class QueueWorkspaceClass : IFnQueueWorkspaceDual, QueueWorkspace
	{
		/// <summary>
		/// When Prefix is omitted an empty string is passed to the COM side, so what an empty
		/// prefix selects is decided there, not here.
		/// </summary>
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ObjectSet FilterQueues([Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Prefix);
		
		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Queue GetQueue([MarshalAs(UnmanagedType.BStr), In] string Name);
		
		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Queue CreateQueue([MarshalAs(UnmanagedType.BStr), In] string Name);
		
		[DispId(9)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Delete();

		/// <summary>
		/// The Option value picks which state flag is queried, and the method answers with a single
		/// bool for it.
		/// </summary>
		[DispId(10)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState([In] idmQueueWorkspaceState Option);

		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save();

		/// <summary>
		/// Options is marshaled as a VARIANT; if the caller omits it, C# passes Type.Missing, which
		/// COM receives as a missing optional argument.
		/// </summary>
		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveNew([Optional, MarshalAs(UnmanagedType.Struct)] object Options);
	}
}
