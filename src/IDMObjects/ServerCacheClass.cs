/*
 * Declares a creatable COM class for a server cache whose single shown method asks the COM object
 * to prefetch content.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[Guid("32E8C128-2AC1-11D1-A1A8-006097090161")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[DefaultMember("ObjectType")]
	public class ServerCacheClass : IFnServerCacheDual, ServerCache
	{
		/// <summary>
		/// The first argument crosses as IDispatch, so either a document or a set of documents can
		/// be passed; Priority selects the prefetch priority.
		/// </summary>
		[DispId(1)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Prefetch([In, MarshalAs(UnmanagedType.IDispatch)] object ObjSetOfDocOrDoc, [In] idmPrefetchPriority Priority);
	}
}
