/*
 * Declares a creatable COM class for a relationship object whose extern methods are forwarded to
 * the registered COM object by dispatch identifier.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[Guid("865F16A1-92E3-11D3-BE18-0050047CD1CA")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class RelationshipClass : IFnRelationDual, Relationship
	{
		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState([In] idmRelationshipState State);
		
		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Delete();
		
		[DispId(14)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save();
		
		/// <summary>
		/// propID is marshaled as a VARIANT, so the caller may pass any value COM can carry in one,
		/// and the result comes back as a Property interface.
		/// </summary>
		[DispId(15)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);
	}
}
