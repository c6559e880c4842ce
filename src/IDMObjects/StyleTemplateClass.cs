/*
 * Declares a creatable COM class for a style template whose extern methods are forwarded to the
 * registered COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("F116020F-7E40-11D2-9E11-006008911CD3")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class StyleTemplateClass : IFnStyleTemplate, StyleTemplate
	{
		[DispId(11)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Delete();
		
		[DispId(12)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save();
		
		/// <summary>
		/// Option selects one state of the template to query, and the COM object answers it as a
		/// single bool.
		/// </summary>
		[DispId(13)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetState(idmStyleTemplateState Option);
	}
}
