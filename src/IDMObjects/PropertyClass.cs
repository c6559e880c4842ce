namespace IDMObjects {
	using System.Reflection;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a single Property object.
	/// </summary>
	[DefaultMemberAttribute("Value")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("996C94A1-47BF-11D0-B200-0020AF398F15")]
	[ComImport()]
	public class PropertyClass : IFnPropertyDual, Property {
		
		/// <summary>
		/// Format the value according to the output mask.
		/// </summary>
		/// <returns>A string containing the formatted value of the property.</returns>
		[DispId(7)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		public virtual extern string FormatValue();
		
		/// <summary>
		/// The value of the property, the default member, carried as a VARIANT.
		/// </summary>
		[DispId(0)]
		public virtual extern object Value {
			[DispId(0)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			get;
			[DispId(0)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In(), MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
			set;
		}
		
		/// <summary>
		/// The property name.
		/// </summary>
		[DispId(1)]
		public virtual extern string Name {
			[DispId(1)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
		}
	}
}
