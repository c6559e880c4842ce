/*
 * Declares a creatable COM class for a rendition engine whose extern methods are forwarded to the
 * registered COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[Guid("D8F8529E-6F80-11D2-9E0E-006008911CD3")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class RenditionEngineClass : IFnRenditionEngine, RenditionEngine
	{
		[DispId(6)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState(idmRenditionEngineState State);
		
		[DispId(7)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Delete();
		
		[DispId(8)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save();
		
		/// <summary>
		/// ClassIdent is marshaled as a VARIANT; the call returns a StyleTemplate interface, backed
		/// by the COM class declared for style templates.
		/// </summary>
		[DispId(9)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern StyleTemplate CreateStyleTemplate([In, MarshalAs(UnmanagedType.Struct)] object ClassIdent);
	}
}
